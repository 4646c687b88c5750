<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tmrDirectX = New System.Windows.Forms.Timer()
        Me.lblAbout = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnCatch = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tmrDirectX
        '
        Me.tmrDirectX.Interval = 150
        '
        'lblAbout
        '
        Me.lblAbout.BackColor = System.Drawing.Color.Black
        Me.lblAbout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAbout.Font = New System.Drawing.Font("Courier New", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblAbout.ForeColor = System.Drawing.Color.Green
        Me.lblAbout.Location = New System.Drawing.Point(0, 0)
        Me.lblAbout.Multiline = True
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(240, 320)
        Me.lblAbout.TabIndex = 0
        Me.lblAbout.WordWrap = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Black
        Me.btnClose.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnClose.ForeColor = System.Drawing.Color.Green
        Me.btnClose.Location = New System.Drawing.Point(219, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(20, 20)
        Me.btnClose.TabIndex = 1
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "X"
        '
        'btnCatch
        '
        Me.btnCatch.Location = New System.Drawing.Point(62, 129)
        Me.btnCatch.Name = "btnCatch"
        Me.btnCatch.Size = New System.Drawing.Size(55, 45)
        Me.btnCatch.TabIndex = 2
        Me.btnCatch.Text = "Button1"
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblAbout)
        Me.Controls.Add(Me.btnCatch)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmAbout"
        Me.Text = "Belbeno's DLT About"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrDirectX As System.Windows.Forms.Timer
    Friend WithEvents lblAbout As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnCatch As System.Windows.Forms.Button
End Class
