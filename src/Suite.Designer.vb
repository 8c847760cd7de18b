<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Suite
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Suite))
        Me.imgclose = New System.Windows.Forms.PictureBox()
        Me.imgtunnel = New System.Windows.Forms.PictureBox()
        Me.imgwin = New System.Windows.Forms.PictureBox()
        Me.imgputty = New System.Windows.Forms.PictureBox()
        Me.imghelp = New System.Windows.Forms.PictureBox()
        CType(Me.imgclose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgtunnel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgwin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgputty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imghelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgclose
        '
        Me.imgclose.BackColor = System.Drawing.Color.Transparent
        Me.imgclose.Cursor = System.Windows.Forms.Cursors.Cross
        Me.imgclose.Image = CType(resources.GetObject("imgclose.Image"), System.Drawing.Image)
        Me.imgclose.Location = New System.Drawing.Point(4, 4)
        Me.imgclose.Name = "imgclose"
        Me.imgclose.Size = New System.Drawing.Size(16, 16)
        Me.imgclose.TabIndex = 0
        Me.imgclose.TabStop = False
        '
        'imgtunnel
        '
        Me.imgtunnel.BackColor = System.Drawing.Color.Transparent
        Me.imgtunnel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgtunnel.Image = CType(resources.GetObject("imgtunnel.Image"), System.Drawing.Image)
        Me.imgtunnel.Location = New System.Drawing.Point(66, 198)
        Me.imgtunnel.Name = "imgtunnel"
        Me.imgtunnel.Size = New System.Drawing.Size(191, 40)
        Me.imgtunnel.TabIndex = 1
        Me.imgtunnel.TabStop = False
        '
        'imgwin
        '
        Me.imgwin.BackColor = System.Drawing.Color.Transparent
        Me.imgwin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgwin.Image = CType(resources.GetObject("imgwin.Image"), System.Drawing.Image)
        Me.imgwin.Location = New System.Drawing.Point(66, 272)
        Me.imgwin.Name = "imgwin"
        Me.imgwin.Size = New System.Drawing.Size(191, 40)
        Me.imgwin.TabIndex = 2
        Me.imgwin.TabStop = False
        '
        'imgputty
        '
        Me.imgputty.BackColor = System.Drawing.Color.Transparent
        Me.imgputty.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgputty.Image = CType(resources.GetObject("imgputty.Image"), System.Drawing.Image)
        Me.imgputty.Location = New System.Drawing.Point(66, 345)
        Me.imgputty.Name = "imgputty"
        Me.imgputty.Size = New System.Drawing.Size(191, 40)
        Me.imgputty.TabIndex = 3
        Me.imgputty.TabStop = False
        '
        'imghelp
        '
        Me.imghelp.BackColor = System.Drawing.Color.Transparent
        Me.imghelp.Image = CType(resources.GetObject("imghelp.Image"), System.Drawing.Image)
        Me.imghelp.Location = New System.Drawing.Point(207, 149)
        Me.imghelp.Name = "imghelp"
        Me.imghelp.Size = New System.Drawing.Size(50, 19)
        Me.imghelp.TabIndex = 4
        Me.imghelp.TabStop = False
        '
        'Suite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(320, 540)
        Me.Controls.Add(Me.imghelp)
        Me.Controls.Add(Me.imgputty)
        Me.Controls.Add(Me.imgwin)
        Me.Controls.Add(Me.imgtunnel)
        Me.Controls.Add(Me.imgclose)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Suite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "iPhone Tunnel Suite"
        CType(Me.imgclose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgtunnel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgwin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgputty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imghelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgclose As System.Windows.Forms.PictureBox
    Friend WithEvents imgtunnel As System.Windows.Forms.PictureBox
    Friend WithEvents imgwin As System.Windows.Forms.PictureBox
    Friend WithEvents imgputty As System.Windows.Forms.PictureBox
    Friend WithEvents imghelp As System.Windows.Forms.PictureBox

End Class
