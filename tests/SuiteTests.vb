''' <summary>
''' The jobs of the Suite window, run through its own events in this test program's folder
''' (Application.StartupPath), where the tests lay out the tools.
''' </summary>
Public Class SuiteTests

    ''' <summary>
    ''' Shared log that every fake tool appends one line to; the tests read it to see which tools
    ''' started and with which arguments, and its absence means nothing started.
    ''' </summary>
    Shared ReadOnly Record As String = Path.Combine(Application.StartupPath, "record.txt")

    ''' <summary>Writes every tool file but the missing one; each records its name and arguments.</summary>
    Private Shared Sub LayOutToolsBut(missing As String)
        ' Clearing the record first means any line found later came from this test's click;
        ' File.Delete does not throw when the file is absent.
        File.Delete(Record)
        For Each tool In {"iTunnel/iTunnel.exe", "iTunnel/Launcher.exe", "Plink/plink.exe", "Plink/iConnect.exe", "WinSCP/winscp.exe", "Putty/putty.exe"}
            Dim script = Path.Combine(Application.StartupPath, tool)
            Directory.CreateDirectory(Path.GetDirectoryName(script))
            ' Each tool file is removed before rewriting, so the missing tool is truly absent even
            ' if an earlier test wrote it.
            File.Delete(script)
            If tool <> missing Then
                File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$(basename ""$0"") $*"" >> '" & Record & "'" & vbLf)
                ' Waiting for chmod makes the script executable before any click can launch it.
                Process.Start("chmod", "+x """ & script & """").WaitForExit()
            End If
        Next
    End Sub

    Private Shared Sub Raise(control As Control, method As String)
        ' Calls the control's non-public On* method by reflection, which raises the event as a
        ' user action would; the method must take one EventArgs argument.
        control.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Lays out the tools but the missing one and clicks the button on a new Suite; returns the caption
    ''' of the message box that the click shows, if any, once closed.
    ''' </summary>
    Private Shared Function ClickWithToolsBut(missing As String, button As String) As String
        LayOutToolsBut(missing)
        Dim caption As String = Nothing
        ' The timer ticks on the UI thread inside the modal loop of any message box the click
        ' shows, so it can read and close that box; Using disposes form and timer once the click
        ' returns.
        Using form As New Suite(), timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick, Sub()
                                       ' Any open form other than this Suite is taken as the
                                       ' message box; ToList copies the collection before Close
                                       ' changes it. With no box, caption stays Nothing.
                                       For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                           caption = box.Text
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            Raise(form.Controls(button), "OnClick")
        End Using
        Return caption
    End Function

    ''' <summary>
    ''' Runs the program's own entry point and hands its open window to act; closes the window half a
    ''' second later if it is still open. Returns whether act ended the program by itself.
    ''' </summary>
    Private Shared Function RunProgram(act As Action(Of Suite)) As Boolean
        ' Turns false only when the second tick finds the window still open, so true means the
        ' loop ended before that tick.
        Dim ended = True
        Dim form As Suite = Nothing
        Using timer As New Timer With {.Interval = 500}
            AddHandler timer.Tick, Sub()
                                       If form Is Nothing Then
                                           ' The first tick, 500 ms after start, finds the window
                                           ' the entry point showed.
                                           form = Application.OpenForms.OfType(Of Suite)().First()
                                           act(form)
                                       Else
                                           ended = False
                                           form.Close()
                                       End If
                                   End Sub
            timer.Start()
            ' Runs the program's message loop synchronously; it returns only once the window
            ' closes, and the timer ticks happen inside that loop.
            GetType(Suite).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        End Using
        Return ended
    End Function

    <Fact>
    Public Sub Start_OpensTheSuiteWindowWithItsButtons()
        Dim shown As Form = Nothing
        Dim withoutImage As String() = Nothing
        RunProgram(Sub(form)
                       shown = form
                       ' The empty name stands for the form's background image; names whose image
                       ' is Nothing are kept, so an empty array means all five buttons and the
                       ' background have images.
                       withoutImage = {"imgclose", "imghelp", "imgtunnel", "imgwin", "imgputty", ""}.Where(Function(n) If(n = "", form.BackgroundImage, CType(form.Controls(n), PictureBox).Image) Is Nothing).ToArray()
                       form.Close()
                   End Sub)
        Assert.Equal("iPhone Tunnel Suite", shown.Text)
        Assert.Equal(FormBorderStyle.None, shown.FormBorderStyle)
        Assert.Equal(FormStartPosition.CenterScreen, shown.StartPosition)
        Using plain As New Form()
            ' A Form given no icon holds the default one, so a different object shows the Suite
            ' sets its own.
            Assert.NotSame(plain.Icon, shown.Icon)
        End Using
        Assert.Empty(withoutImage)
    End Sub

    <Theory>
    <InlineData("imgclose", "close")>
    <InlineData("imghelp", "help")>
    <InlineData("imgtunnel", "itunnel")>
    <InlineData("imgwin", "winscp")>
    <InlineData("imgputty", "putty")>
    Public Sub Hover_ShowsThePressedImage_AndThePlainOneAfter(button As String, image As String)
        Using form As New Suite()
            Dim box = CType(form.Controls(button), PictureBox)
            Dim loaded As ComponentModel.AsyncCompletedEventArgs = Nothing
            AddHandler box.LoadCompleted, Sub(s, e) loaded = e
            ' Entering is checked before leaving, e.g. for imghelp the location goes help_p.png,
            ' then help.png.
            For Each suffix In {"_p", ""}
                ' Reset so the wait below stops only on the load event caused by this hover.
                loaded = Nothing
                Raise(box, If(suffix = "", "OnMouseLeave", "OnMouseEnter"))
                Dim deadline = Now.AddSeconds(5)
                ' DoEvents pumps messages so the asynchronous image load can complete; the wait
                ' gives up after five seconds.
                Do While loaded Is Nothing AndAlso Now < deadline
                    Application.DoEvents()
                Loop
                Assert.Equal(Application.StartupPath & "\data\img\" & image & suffix & ".png", box.ImageLocation)
                Assert.Null(loaded.Error)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CloseButton_EndsTheApplication()
        ' True only if the click ended the message loop before the half-second closing tick.
        Assert.True(RunProgram(Sub(form) Raise(form.Controls("imgclose"), "OnClick")))
    End Sub

    <Theory>
    <InlineData("imgtunnel", "iTunnel.exe 22 22|plink.exe -N -D 1080 root@127.0.0.1")>
    <InlineData("imgwin", "winscp.exe")>
    <InlineData("imgputty", "putty.exe")>
    Public Sub ToolButton_StartsItsTools(button As String, expected As String)
        ' A Nothing caption means no message box appeared with every tool present.
        Assert.Null(ClickWithToolsBut("", button))
        ' Both sides are sorted because the tunnel button's two tools may write their lines in
        ' either order.
        Dim wanted = expected.Split("|"c).OrderBy(Function(l) l).ToArray()
        Dim started As String() = {}
        Dim deadline = Now.AddSeconds(10)
        ' Polls every 100 ms until the record has as many lines as expected or ten seconds pass.
        Do While started.Length < wanted.Length AndAlso Now < deadline
            Threading.Thread.Sleep(100)
            If File.Exists(Record) Then started = File.ReadAllLines(Record).Select(Function(l) l.Trim()).OrderBy(Function(l) l).ToArray()
        Loop
        Assert.Equal(wanted, started)
    End Sub

    <Theory>
    <InlineData("imgtunnel", "Plink/iConnect.exe")>
    <InlineData("imgwin", "WinSCP/winscp.exe")>
    <InlineData("imgputty", "Putty/putty.exe")>
    Public Sub MissingToolFile_ShowsTheErrorBox_AndStartsNothing(button As String, missing As String)
        Assert.Equal("Errore!", ClickWithToolsBut(missing, button))
        ' Gives any started tool time to write its line before the record is checked.
        Threading.Thread.Sleep(500)
        Assert.False(File.Exists(Record))
    End Sub

End Class
