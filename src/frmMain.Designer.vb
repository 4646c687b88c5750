<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents btnPrüfung As System.Windows.Forms.Button
    Friend WithEvents btnUser As System.Windows.Forms.Button
    Friend WithEvents btnTraining As System.Windows.Forms.Button
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.btnPrüfung = New System.Windows.Forms.Button
        Me.btnUser = New System.Windows.Forms.Button
        Me.btnTraining = New System.Windows.Forms.Button
        Me.btnConfig = New System.Windows.Forms.Button
        Me.btnAbout = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnPrüfung
        '
        Me.btnPrüfung.Location = New System.Drawing.Point(3, 3)
        Me.btnPrüfung.Name = "btnPrüfung"
        Me.btnPrüfung.Size = New System.Drawing.Size(234, 31)
        Me.btnPrüfung.TabIndex = 0
        Me.btnPrüfung.Text = "Make a Test"
        '
        'btnUser
        '
        Me.btnUser.Location = New System.Drawing.Point(3, 157)
        Me.btnUser.Name = "btnUser"
        Me.btnUser.Size = New System.Drawing.Size(234, 31)
        Me.btnUser.TabIndex = 1
        Me.btnUser.Text = "User - "
        '
        'btnTraining
        '
        Me.btnTraining.Location = New System.Drawing.Point(3, 40)
        Me.btnTraining.Name = "btnTraining"
        Me.btnTraining.Size = New System.Drawing.Size(234, 31)
        Me.btnTraining.TabIndex = 2
        Me.btnTraining.Text = "Train"
        '
        'btnConfig
        '
        Me.btnConfig.Location = New System.Drawing.Point(3, 194)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(234, 31)
        Me.btnConfig.TabIndex = 3
        Me.btnConfig.Text = "Config"
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(3, 231)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(234, 31)
        Me.btnAbout.TabIndex = 4
        Me.btnAbout.Text = "About"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.btnConfig)
        Me.Controls.Add(Me.btnTraining)
        Me.Controls.Add(Me.btnUser)
        Me.Controls.Add(Me.btnPrüfung)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmMain"
        Me.Text = "Belbeno's Driving Licence Trainer"
        Me.ResumeLayout(False)

    End Sub

End Class
