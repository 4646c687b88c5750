<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsers
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Private mnuUsers As System.Windows.Forms.MainMenu

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuUsers = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuItemNewUser = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuItemDeleteUser = New System.Windows.Forms.MenuItem
        Me.MenuItemEditUser = New System.Windows.Forms.MenuItem
        Me.MenuItemOK = New System.Windows.Forms.MenuItem
        Me.lstUsers = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'mnuUsers
        '
        Me.mnuUsers.MenuItems.Add(Me.MenuItem1)
        Me.mnuUsers.MenuItems.Add(Me.MenuItemOK)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.mnuItemNewUser)
        Me.MenuItem1.MenuItems.Add(Me.MenuItem4)
        Me.MenuItem1.MenuItems.Add(Me.mnuItemDeleteUser)
        Me.MenuItem1.MenuItems.Add(Me.MenuItemEditUser)
        Me.MenuItem1.Text = "Edit"
        '
        'mnuItemNewUser
        '
        Me.mnuItemNewUser.Text = "Add New User"
        '
        'MenuItem4
        '
        Me.MenuItem4.Text = "-"
        '
        'mnuItemDeleteUser
        '
        Me.mnuItemDeleteUser.Text = "Delete User"
        '
        'MenuItemEditUser
        '
        Me.MenuItemEditUser.Text = "Edit Username"
        '
        'MenuItemOK
        '
        Me.MenuItemOK.Text = "OK"
        '
        'lstUsers
        '
        Me.lstUsers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstUsers.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Regular)
        Me.lstUsers.Location = New System.Drawing.Point(0, 0)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.Size = New System.Drawing.Size(240, 262)
        Me.lstUsers.TabIndex = 0
        '
        'frmUsers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.lstUsers)
        Me.Menu = Me.mnuUsers
        Me.MinimizeBox = False
        Me.Name = "frmUsers"
        Me.Text = "Belbeno's DLT Users"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemOK As System.Windows.Forms.MenuItem
    Friend WithEvents lstUsers As System.Windows.Forms.ListBox
    Friend WithEvents mnuItemNewUser As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuItemDeleteUser As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemEditUser As System.Windows.Forms.MenuItem
End Class
