Imports System.IO
Imports Xunit

Public Class LearnerAndConfigTests

    <Fact>
    Public Sub OkMakesTheSelectedLearnerTheCurrentOne()
        UseFreshData()
        SetStartUp()
        Forms.frmMain.btnUser.PerformClick()
        ' Selecting the learner before OK makes OK take the list's selection, not the learner
        ' loaded at start.
        Forms.frmUsers.lstUsers.SelectedItem = "Erika"
        Forms.frmUsers.MenuItemOK.PerformClick()

        Assert.Equal("User - Erika", Forms.frmMain.btnUser.Text)
        Assert.Equal("A", Config.UserClass)
        Assert.Equal("Basic.sdf", Config.QuestionFileName)
        Assert.Equal("Erika", File.ReadAllLines(Path.Combine(AppDir, "config.cfg"))(0))
        ' Seven Stats rows for the new current learner show that choosing a learner creates their
        ' statistics rows, as a start does.
        Assert.Equal(7L, Query("SELECT COUNT(*) FROM Stats WHERE UserID = @p0", Config.CurrentUserID))
    End Sub

    <Fact>
    Public Sub DeletingTheCurrentLearnerMakesTheSelectedOneCurrentForTheNextStart()
        UseFreshData()
        SetStartUp()
        Forms.frmMain.btnUser.PerformClick()
        ' The delete waits on a Yes/No box, and the handler answers it while the program idles.
        ' Removing the handler afterwards keeps it from answering boxes in later tests, since
        ' Application.Idle is shared.
        AddHandler Application.Idle, AddressOf AnswerYes
        ' After a start the current learner is the selected one, so this deletes the learner named
        ' in config.cfg.
        Forms.frmUsers.mnuItemDeleteUser.PerformClick()
        RemoveHandler Application.Idle, AddressOf AnswerYes

        Assert.Equal(0L, Query("SELECT COUNT(*) FROM Users WHERE Username = @p0", "Max"))
        ' The remaining learner is written as the first line of config.cfg, so the next start
        ' loads them.
        Assert.Equal("Erika", File.ReadAllLines(Path.Combine(AppDir, "config.cfg"))(0))
        SetStartUp()
        Assert.Equal("User - Erika", Forms.frmMain.btnUser.Text)
        Assert.Equal("A", Config.UserClass)
    End Sub

    <Fact>
    Public Sub RenamingALearnerKeepsTheCurrentOneAndTheNextStartFindsTheNewName()
        UseFreshData()
        SetStartUp()
        Forms.frmMain.btnUser.PerformClick()
        AddHandler Application.Idle, AddressOf TypeTheName
        ' Another learner renamed: Max stays current.
        TypedName = "Erika2"
        ' Renaming a learner who is not current must leave config.cfg and the User button naming
        ' the current one.
        Forms.frmUsers.lstUsers.SelectedItem = "Erika"
        Forms.frmUsers.MenuItemEditUser.PerformClick()
        Assert.Equal("Max", File.ReadAllLines(Path.Combine(AppDir, "config.cfg"))(0))
        Assert.Equal("User - Max", Forms.frmMain.btnUser.Text)
        ' The current learner renamed.
        TypedName = "Maxine"
        Forms.frmUsers.lstUsers.SelectedItem = "Max"
        Forms.frmUsers.MenuItemEditUser.PerformClick()
        RemoveHandler Application.Idle, AddressOf TypeTheName

        ' Both renamed entries keep their places in the list.
        Assert.Equal(New Object() {"Maxine", "Erika2"}, Forms.frmUsers.lstUsers.Items.Cast(Of Object)().ToArray())
        SetStartUp()
        Assert.Equal("User - Maxine", Forms.frmMain.btnUser.Text)
        ' The renamed current learner keeps their class B, so the rename changes only the name.
        Assert.Equal("B", Config.UserClass)
    End Sub

    ''' <summary>
    ''' Written by the test and read by TypeTheName, which runs later from Application.Idle.
    ''' </summary>
    Private TypedName As String

    ''' <summary>
    ''' Types TypedName into the open Edit User box and presses OK.
    ''' </summary>
    Private Sub TypeTheName(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            ' The Edit User box is found by its caption among all open forms.
            If f.Text = "Edit User" Then
                For Each c As Control In f.Controls
                    ' Only the box's direct controls are searched, and every TextBox among them
                    ' gets the name.
                    If TypeOf c Is TextBox Then c.Text = TypedName
                Next
                ' The AcceptButton closes the box as OK would; Exit Sub stops after one box per
                ' idle call.
                f.AcceptButton.PerformClick()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Answers an open Yes/No box with Yes as soon as the program waits on it.
    ''' </summary>
    Private Sub AnswerYes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            For Each c As Control In f.Controls
                ' Removing "&" lets a mnemonic caption such as "&Yes" match. Only the first Yes
                ' button found is clicked.
                If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = "Yes" Then CType(c, Button).PerformClick() : Exit Sub
            Next
        Next
    End Sub

    <Fact>
    Public Sub ConfigSaveStoresTheClassAndStartSettingAndShowsThemAgain()
        UseFreshData()
        SetStartUp()
        Forms.frmMain.Show()
        Forms.frmMain.btnConfig.PerformClick()
        Forms.frmConfig.cmbUserClass.Text = "A"
        Forms.frmConfig.chkUserShowStartup.Checked = True
        Forms.frmConfig.mnuItemSave.PerformClick()

        Assert.Equal("A", Query("SELECT UserClass FROM Users WHERE Username = @p0", "Max"))
        ' Ticking the start setting writes "showUsers" as the second line of config.cfg, after the
        ' learner's name.
        Assert.Equal({"Max", "showUsers"}, File.ReadAllLines(Path.Combine(AppDir, "config.cfg")))

        ' As after a new start: the Config form is made afresh and opened again.
        Forms.frmConfig = Nothing
        ' With frmConfig set to Nothing, the next access builds a new form, so the values checked
        ' below come from the Users table and config.cfg, not from the old form.
        SetStartUp()
        Forms.frmMain.btnConfig.PerformClick()
        Assert.Equal("A", Forms.frmConfig.cmbUserClass.Text)
        Assert.True(Forms.frmConfig.chkUserShowStartup.Checked)
    End Sub

    <Fact>
    Public Sub PickingTheOtherCatalogueShowsItsInformationAndClasses()
        UseFreshData()
        SetStartUp()
        Forms.frmMain.Show()
        Forms.frmMain.btnConfig.PerformClick()
        ' Setting SelectedItem raises the catalogue change, which refills the information text and
        ' the class list.
        Forms.frmConfig.cmbUserDatabase.SelectedItem = "Extended.sdf"

        Assert.StartsWith("Extended catalogue", Forms.frmConfig.txtUserDatabaseInfo.Text)
        Assert.Equal(New Object() {"C", "CE"}, Forms.frmConfig.cmbUserClass.Items.Cast(Of Object)().ToArray())
        ' After the change the first class of the new catalogue becomes the chosen one.
        Assert.Equal("C", Forms.frmConfig.cmbUserClass.Text)
    End Sub

End Class
