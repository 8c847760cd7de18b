''' <summary>
''' Main window that works as a launcher for executables kept in folders beside the running exe.
''' Each picture box shows its "_p" image on MouseEnter and its normal image on MouseLeave, and
''' every path is built from apppath, so the images and tools must sit under the startup folder.
''' Click handlers first check with Dir that the needed files exist. If any file is missing, they
''' show a critical reinstall message and start nothing. The tunnel button starts two processes one
''' after the other, the other tool buttons start one, the help button opens an address, and close
''' ends the application.
''' </summary>
Public Class Suite

    ''' <summary>
    ''' Folder of the running exe, where the hover images and the bundled tools lie.
    ''' </summary>
    ReadOnly apppath As String = Application.StartupPath

    ''' <summary>
    ''' Shows the "_p" image under the pointer; the matching MouseLeave handler restores the normal image.
    ''' </summary>
    Private Sub imgclose_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgclose.MouseEnter
        imgclose.ImageLocation = apppath & "\data\img\close_p.png"
    End Sub

    Private Sub imgclose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgclose.MouseLeave
        imgclose.ImageLocation = apppath & "\data\img\close.png"
    End Sub

    Private Sub imgclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgclose.Click
        ' Application.Exit closes all open forms and ends the message loop, not just this window.
        Application.Exit()
    End Sub

    Private Sub imghelp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imghelp.MouseEnter
        imghelp.ImageLocation = apppath & "\data\img\help_p.png"
    End Sub

    Private Sub imghelp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imghelp.MouseLeave
        imghelp.ImageLocation = apppath & "\data\img\help.png"
    End Sub

    Private Sub imghelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imghelp.Click
        ' Process.Start hands the address to the shell, which opens it with the default program
        ' for it.
        Process.Start("http://www.tools-site.example")
    End Sub

    Private Sub imgtunnel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgtunnel.MouseEnter
        imgtunnel.ImageLocation = apppath & "\data\img\itunnel_p.png"
    End Sub

    Private Sub imgtunnel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgtunnel.MouseLeave
        imgtunnel.ImageLocation = apppath & "\data\img\itunnel.png"
    End Sub

    Private Sub imgtunnel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgtunnel.Click
        Dim itunnel_args, plink_args, itunnel_request, launcher_request, itunnelpath, launcherpath As String

        itunnel_request = "\iTunnel\iTunnel.exe"
        launcher_request = "\iTunnel\Launcher.exe"

        Dim plink_request = "\Plink\plink.exe"
        Dim iconnect_request = "\Plink\iConnect.exe"

        ' Each request string begins with a backslash because StartupPath has no trailing one,
        ' e.g. C:\App plus \iTunnel\iTunnel.exe gives C:\App\iTunnel\iTunnel.exe.
        itunnelpath = apppath + itunnel_request
        launcherpath = apppath + launcher_request

        Dim plinkpath = apppath + plink_request
        Dim iconnectpath = apppath + iconnect_request


        ' The leading space keeps these arguments apart from the closing quote that the Shell call
        ' puts around the path.
        itunnel_args = " 22 22"
        ' -N opens no remote shell, and -D 1080 makes a local SOCKS proxy on port 1080 over an SSH
        ' login as root to the local machine.
        plink_args = " -N -D 1080 root@127.0.0.1"


        ' Or does not short-circuit, so all four Dir calls run. Dir returns an empty string for a
        ' missing file, so one missing exe is enough to show the message.
        If Dir(itunnelpath, FileAttribute.Normal) = "" Or Dir(launcherpath, FileAttribute.Normal) = "" Or Dir(plinkpath, FileAttribute.Normal) = "" Or Dir(iconnectpath, FileAttribute.Normal) = "" Then
            ' The file doesn't exist
            MsgBox("File Necessari per Il Funzionamento di iPhone Tunnel non trovati! Reinstallare!", MsgBoxStyle.Critical, "Errore!")
        Else
            ' The file does exist
            Shell("""" & itunnelpath & """" & itunnel_args, AppWinStyle.Hide, True, 10)
            ' With Wait True and a 10 ms timeout, each Shell call returns almost at once while its
            ' program keeps running. The hidden first process is therefore already started when
            ' this visible one begins.
            Shell("""" & plinkpath & """" & plink_args, AppWinStyle.NormalFocus, True, 10)

        End If
    End Sub

    Private Sub imgwin_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgwin.MouseEnter
        imgwin.ImageLocation = apppath & "\data\img\winscp_p.png"
    End Sub

    Private Sub imgwin_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgwin.MouseLeave
        imgwin.ImageLocation = apppath & "\data\img\winscp.png"
    End Sub

    Private Sub imgwin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgwin.Click
        Dim winscppath As String
        Dim winscp_request As String

        winscp_request = "\WinSCP\winscp.exe"

        winscppath = apppath & winscp_request

        ' Same existence check as the tunnel button, here for a single exe; Process.Start then
        ' runs it with no arguments.
        If Dir(winscppath, FileAttribute.Normal) = "" Then
            ' The file doesn't exist
            MsgBox("File Necessari per Il Funzionamento di WinSCP non trovati! Reinstallare!", MsgBoxStyle.Critical, "Errore!")
        Else
            ' The file does exist
            Process.Start(winscppath)
        End If
    End Sub

    Private Sub imgputty_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgputty.MouseEnter
        imgputty.ImageLocation = apppath & "\data\img\putty_p.png"
    End Sub

    Private Sub imgputty_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgputty.MouseLeave
        imgputty.ImageLocation = apppath & "\data\img\putty.png"
    End Sub

    Private Sub imgputty_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgputty.Click

        Dim puttypath As String
        Dim putty_request As String

        putty_request = "\Putty\putty.exe"

        puttypath = apppath & putty_request

        ' Same pattern as the previous handler, for a different folder, and its error message
        ' names this tool.
        If Dir(puttypath, FileAttribute.Normal) = "" Then
            ' The file doesn't exist
            MsgBox("File Necessari per Il Funzionamento di Putty non trovati! Reinstallare!", MsgBoxStyle.Critical, "Errore!")
        Else
            ' The file does exist
            Process.Start(puttypath)
        End If
    End Sub

End Class
