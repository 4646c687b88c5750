<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFahrschule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuOpen = New System.Windows.Forms.MenuItem()
        Me.MenuConfig = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.MenuDebug = New System.Windows.Forms.MenuItem()
        Me.MenuLoadQuestion = New System.Windows.Forms.MenuItem()
        Me.MenuLoadAll = New System.Windows.Forms.MenuItem()
        Me.MenuQuestionInfo = New System.Windows.Forms.MenuItem()
        Me.MenuAbout = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.MenuExit = New System.Windows.Forms.MenuItem()
        Me.MenuOK = New System.Windows.Forms.MenuItem()
        Me.fraPic = New System.Windows.Forms.Panel()
        Me.txtDebug = New System.Windows.Forms.TextBox()
        Me.lblQuestion = New System.Windows.Forms.Label()
        Me.pcbPic = New System.Windows.Forms.PictureBox()
        Me.txtTemp = New System.Windows.Forms.TextBox()
        Me.fraAnswers = New System.Windows.Forms.Panel()
        Me.lblCheck = New System.Windows.Forms.Label()
        Me.txtAnswer3 = New System.Windows.Forms.TextBox()
        Me.txtAnswer2 = New System.Windows.Forms.TextBox()
        Me.txtAnswer1 = New System.Windows.Forms.TextBox()
        Me.fraPic.SuspendLayout()
        Me.fraAnswers.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuOpen)
        Me.mainMenu1.MenuItems.Add(Me.MenuOK)
        '
        'MenuOpen
        '
        Me.MenuOpen.MenuItems.Add(Me.MenuConfig)
        Me.MenuOpen.MenuItems.Add(Me.MenuItem4)
        Me.MenuOpen.MenuItems.Add(Me.MenuDebug)
        Me.MenuOpen.MenuItems.Add(Me.MenuLoadQuestion)
        Me.MenuOpen.MenuItems.Add(Me.MenuLoadAll)
        Me.MenuOpen.MenuItems.Add(Me.MenuQuestionInfo)
        Me.MenuOpen.MenuItems.Add(Me.MenuAbout)
        Me.MenuOpen.MenuItems.Add(Me.MenuItem2)
        Me.MenuOpen.MenuItems.Add(Me.MenuExit)
        Me.MenuOpen.Text = "Menu"
        '
        'MenuConfig
        '
        Me.MenuConfig.Text = "Config"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'MenuDebug
        '
        Me.MenuDebug.Text = "Debug"
        '
        'MenuLoadQuestion
        '
        Me.MenuLoadQuestion.Text = "Load Question"
        '
        'MenuLoadAll
        '
        Me.MenuLoadAll.Text = "-"
        '
        'MenuQuestionInfo
        '
        Me.MenuQuestionInfo.Text = "Question Info"
        '
        'MenuAbout
        '
        Me.MenuAbout.Text = "About"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "-"
        '
        'MenuExit
        '
        Me.MenuExit.Text = "Exit"
        '
        'MenuOK
        '
        Me.MenuOK.Text = "OK"
        '
        'fraPic
        '
        Me.fraPic.BackColor = System.Drawing.Color.Gainsboro
        Me.fraPic.Controls.Add(Me.txtDebug)
        Me.fraPic.Controls.Add(Me.lblQuestion)
        Me.fraPic.Controls.Add(Me.pcbPic)
        Me.fraPic.Controls.Add(Me.txtTemp)
        Me.fraPic.Dock = System.Windows.Forms.DockStyle.Top
        Me.fraPic.Location = New System.Drawing.Point(0, 0)
        Me.fraPic.Name = "fraPic"
        Me.fraPic.Size = New System.Drawing.Size(240, 166)
        '
        'txtDebug
        '
        Me.txtDebug.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtDebug.Location = New System.Drawing.Point(3, 29)
        Me.txtDebug.Multiline = True
        Me.txtDebug.Name = "txtDebug"
        Me.txtDebug.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDebug.Size = New System.Drawing.Size(234, 119)
        Me.txtDebug.TabIndex = 3
        Me.txtDebug.Text = "Debug"
        Me.txtDebug.Visible = False
        '
        'lblQuestion
        '
        Me.lblQuestion.BackColor = System.Drawing.Color.Transparent
        Me.lblQuestion.Font = New System.Drawing.Font("Nina", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblQuestion.Location = New System.Drawing.Point(0, 0)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(240, 35)
        '
        'pcbPic
        '
        Me.pcbPic.BackColor = System.Drawing.Color.Gainsboro
        Me.pcbPic.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pcbPic.Location = New System.Drawing.Point(0, 13)
        Me.pcbPic.Name = "pcbPic"
        Me.pcbPic.Size = New System.Drawing.Size(240, 153)
        Me.pcbPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'txtTemp
        '
        Me.txtTemp.Location = New System.Drawing.Point(35, 88)
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.Size = New System.Drawing.Size(156, 21)
        Me.txtTemp.TabIndex = 2
        '
        'fraAnswers
        '
        Me.fraAnswers.BackColor = System.Drawing.Color.Silver
        Me.fraAnswers.Controls.Add(Me.lblCheck)
        Me.fraAnswers.Controls.Add(Me.txtAnswer3)
        Me.fraAnswers.Controls.Add(Me.txtAnswer2)
        Me.fraAnswers.Controls.Add(Me.txtAnswer1)
        Me.fraAnswers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.fraAnswers.Location = New System.Drawing.Point(0, 166)
        Me.fraAnswers.Name = "fraAnswers"
        Me.fraAnswers.Size = New System.Drawing.Size(240, 102)
        '
        'lblCheck
        '
        Me.lblCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCheck.BackColor = System.Drawing.Color.LightGray
        Me.lblCheck.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCheck.Location = New System.Drawing.Point(0, 84)
        Me.lblCheck.Name = "lblCheck"
        Me.lblCheck.Size = New System.Drawing.Size(240, 17)
        Me.lblCheck.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtAnswer3
        '
        Me.txtAnswer3.Font = New System.Drawing.Font("Nina", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtAnswer3.Location = New System.Drawing.Point(0, 56)
        Me.txtAnswer3.Multiline = True
        Me.txtAnswer3.Name = "txtAnswer3"
        Me.txtAnswer3.Size = New System.Drawing.Size(240, 29)
        Me.txtAnswer3.TabIndex = 11
        Me.txtAnswer3.Text = "TextBox1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Möp"
        '
        'txtAnswer2
        '
        Me.txtAnswer2.Font = New System.Drawing.Font("Nina", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtAnswer2.Location = New System.Drawing.Point(0, 28)
        Me.txtAnswer2.Multiline = True
        Me.txtAnswer2.Name = "txtAnswer2"
        Me.txtAnswer2.Size = New System.Drawing.Size(240, 29)
        Me.txtAnswer2.TabIndex = 10
        Me.txtAnswer2.Text = "TextBox1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Möp"
        '
        'txtAnswer1
        '
        Me.txtAnswer1.Font = New System.Drawing.Font("Nina", 7.0!, System.Drawing.FontStyle.Regular)
        Me.txtAnswer1.Location = New System.Drawing.Point(0, 0)
        Me.txtAnswer1.Multiline = True
        Me.txtAnswer1.Name = "txtAnswer1"
        Me.txtAnswer1.Size = New System.Drawing.Size(240, 29)
        Me.txtAnswer1.TabIndex = 9
        Me.txtAnswer1.Text = "TextBox1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Möp"
        '
        'frmFahrschule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.fraAnswers)
        Me.Controls.Add(Me.fraPic)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmFahrschule"
        Me.Text = "Belbeno's DLT Training"
        Me.fraPic.ResumeLayout(False)
        Me.fraAnswers.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fraPic As System.Windows.Forms.Panel
    Friend WithEvents pcbPic As System.Windows.Forms.PictureBox
    Friend WithEvents fraAnswers As System.Windows.Forms.Panel
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents lblCheck As System.Windows.Forms.Label
    Friend WithEvents MenuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuOK As System.Windows.Forms.MenuItem
    Friend WithEvents txtAnswer3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnswer2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnswer1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTemp As System.Windows.Forms.TextBox
    Friend WithEvents MenuLoadAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuConfig As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuQuestionInfo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuDebug As System.Windows.Forms.MenuItem
    Friend WithEvents MenuLoadQuestion As System.Windows.Forms.MenuItem
    Friend WithEvents txtDebug As System.Windows.Forms.TextBox

End Class
