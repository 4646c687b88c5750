' Manages the learner accounts kept in the Users table of Stats.sdf under AppDir: it creates,
' renames and deletes users and picks the current one. Each handler opens and closes its own
' SqlCeConnection and uses parameterized commands. After a change, Config.CurrentUser is set where
' needed, SaveTXTConfig persists the config and LoadUserNames refreshes the list, and the changing
' handlers end by calling SetStartUp(False). Closing the window only hides it and brings frmMain
' back.
Imports System.Data.SqlServerCe

Public Class frmUsers
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Cancelling the close and hiding the form keeps this form object alive, so it can be shown
    ''' again later without being rebuilt.
    ''' </summary>
    Private Sub frmUsers_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        frmMain.Show()
        Me.Visible = False
        e.Cancel = True
    End Sub

    Private Sub mnuUsersNewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemNewUser.Click
        Dim Username As String = InputBox("Type in a desired Username without Quotes('')", "New User")
        Dim Command As String
        Dim InsertCommand As String
        Dim Cmd As SqlCeCommand
        Dim InsertCmd As SqlCeCommand
        ' Quotes are stripped rather than rejected, so O'Neil is stored as ONeil, and a name made
        ' only of quotes becomes empty and is refused below. Cancelling the InputBox also returns
        ' an empty string and ends here.
        Username = Replace(Username, "'", "")
        If Username = "" Then
            MsgBox("Please Type in a Valid Username", , "Error")
            Exit Sub
        End If

        ' Objekt zur Datenbankverbindung erstellen
        Dim conStats As SqlCeConnection = Nothing
        Dim DatabaseFile As String
        ' Verbindung öffnen
        DatabaseFile = AppDir & "\Stats.sdf"
        conStats = New SqlCeConnection("Data Source=" & DatabaseFile & ";")
        conStats.Open()
        ' SQL-Befehl
        Command = "SELECT Username FROM Users WHERE Username = @Username"
        ' Befehl ausführen
        Cmd = New SqlCeCommand(Command, conStats)
        Cmd.Parameters.AddWithValue("@Username", Username)
        ' ExecuteScalar returns the first column of the first matching row, or Nothing when no row
        ' matches. An equal name clears Username, so the check that follows reports the name as
        ' taken.
        If Cmd.ExecuteScalar = Username Then
            Username = ""
        End If
        ' Verbindung schließen
        conStats.Close()
        If Username = "" Then
            MsgBox("Username already in use", , "Error")
            Exit Sub
        End If

        conStats = New SqlCeConnection("Data Source=" & DatabaseFile & ";")
        conStats.Open()
        InsertCommand = "INSERT INTO Users (Username, UserClass, CurrentQuestionFile) VALUES (@Username, @UserClass, @QuestionFile)"
        InsertCmd = New SqlCeCommand(InsertCommand, conStats)
        InsertCmd.Parameters.AddWithValue("@Username", Username)
        ' A class or question file setting that is Nothing is stored as an empty string instead.
        InsertCmd.Parameters.AddWithValue("@UserClass", If(Config.UserClass, ""))
        InsertCmd.Parameters.AddWithValue("@QuestionFile", If(Config.QuestionFileName, ""))
        InsertCmd.ExecuteNonQuery()
        conStats.Close()
        ' The new user becomes the current user, and the config is written before the list is
        ' reloaded.
        Config.CurrentUser = Username
        SaveTXTConfig()
        LoadUserNames()
        MsgBox("Belbeno's DLT is restarted now!", , "Restart!")
        SetStartUp(False)
    End Sub

    Private Sub mnuUsersDeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemDeleteUser.Click
        ' Objekt zur Datenbankverbindung erstellen
        If lstUsers.Items.Count > 1 Then
            Dim conStats As SqlCeConnection = Nothing
            Dim DatabaseFile As String
            Dim Command As String
            Dim ResultCommand As String
            DatabaseFile = AppDir & "\Stats.sdf"
            If MsgBox("Do you really want to delete '" & lstUsers.Text & "'?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                conStats = New SqlCeConnection("Data Source=" & DatabaseFile & ";")
                conStats.Open()
                Dim Cmd As SqlCeCommand
                Command = "SELECT * FROM Users WHERE Username = @Username"
                Cmd = New SqlCeCommand(Command, conStats)
                Cmd.Parameters.AddWithValue("@Username", lstUsers.Text)
                ResultCommand = "DELETE FROM Stats WHERE UserID = @UserID"
                ' ExecuteScalar returns the first column of the matched Users row, and that value
                ' is used, as text, as the user ID. The user's Stats rows are removed first and
                ' the Users row second, all on this one open connection.
                Dim UserID As Object = Cmd.ExecuteScalar
                Cmd = New SqlCeCommand(ResultCommand, conStats)
                Cmd.Parameters.AddWithValue("@UserID", Convert.ToString(UserID))
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()
                Command = "DELETE FROM Users WHERE Username = @Username"
                Cmd = New SqlCeCommand(Command, conStats)
                Cmd.Parameters.AddWithValue("@Username", lstUsers.Text)
                Cmd.ExecuteNonQuery()
                Cmd.Dispose()
                conStats.Close()
                LoadUserNames()
                ' This runs after LoadUserNames, so the current user becomes whichever item the
                ' refreshed list has selected, since the deleted name is no longer in it.
                Config.CurrentUser = lstUsers.SelectedItem
                SaveTXTConfig()
                SetStartUp(False)
            End If
        Else
            MsgBox("You cannot delete the last user! Just add a new one then try to delete it again!", , "Error")
        End If
    End Sub

    Private Sub MenuItemOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemOK.Click
        ' The highlighted list item becomes the current user and is saved before control returns
        ' to frmMain.
        Config.CurrentUser = lstUsers.SelectedItem
        SaveTXTConfig()
        frmMain.Show()
        Me.Visible = False
        SetStartUp(False)
    End Sub

    Private Sub MenuItemEditUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemEditUser.Click
        Dim NewUsername As String
        Dim OldUsername As String = lstUsers.SelectedItem
        Dim Command As String
        Dim UpdateCommand As String
        Dim Cmd As SqlCeCommand
        Dim UpdateCmd As SqlCeCommand
        Dim DatabaseFile As String
        DatabaseFile = AppDir & "\Stats.sdf"
        ' Objekt zur Datenbankverbindung erstellen
        Dim conStats As SqlCeConnection = Nothing
        ' Verbindung öffnen
        conStats = New SqlCeConnection("Data Source=" & DatabaseFile & ";")
        conStats.Open()
        ' SQL-Befehl
        Command = "SELECT Username FROM Users WHERE Username = @Username"
        ' Befehl ausführen
        Cmd = New SqlCeCommand(Command, conStats)
        ' A missing selection is sent as an empty string. The lookup confirms that the selected
        ' name still exists in Users; otherwise OldUsername is cleared and the error below stops
        ' the edit.
        Cmd.Parameters.AddWithValue("@Username", If(OldUsername, ""))
        If Cmd.ExecuteScalar <> OldUsername Then
            OldUsername = ""
        End If

        ' Verbindung schließen
        conStats.Close()
        If OldUsername = "" Then
            MsgBox("Username Error", , "Error")
            Exit Sub
        End If
        ' The old name is offered as the default. Keeping it unchanged makes the duplicate check
        ' below find the existing row, so renaming Anna to Anna ends with "Username already in
        ' use". Cancelling returns an empty string and stops at the validity check.
        NewUsername = InputBox("Type in a desired Username without Quotes('')", "Edit User", OldUsername)
        NewUsername = Replace(NewUsername, "'", "")
        If NewUsername = "" Then
            MsgBox("Please Type in a Valid Username", , "Error")
            Exit Sub
        End If

        ' Objekt zur Datenbankverbindung erstellen
        Dim conStats2 As SqlCeConnection = Nothing
        ' Verbindung öffnen
        conStats2 = New SqlCeConnection("Data Source=" & DatabaseFile & ";")
        conStats2.Open()
        ' SQL-Befehl
        Command = "SELECT Username FROM Users WHERE Username = @Username"
        ' Befehl ausführen
        Cmd = New SqlCeCommand(Command, conStats2)
        Cmd.Parameters.AddWithValue("@Username", NewUsername)
        If Cmd.ExecuteScalar = NewUsername Then
            NewUsername = ""
        End If

        ' Verbindung schließen
        conStats2.Close()
        If NewUsername = "" Then
            MsgBox("Username already in use", , "Error")
            Exit Sub
        End If

        conStats = New SqlCeConnection("Data Source=" & DatabaseFile & ";")
        conStats.Open()
        ' The row is matched by the old name, which the first lookup confirmed exists before the
        ' input box was shown.
        UpdateCommand = "UPDATE Users SET Username = @NewUsername WHERE Username = @OldUsername"
        UpdateCmd = New SqlCeCommand(UpdateCommand, conStats)
        UpdateCmd.Parameters.AddWithValue("@NewUsername", NewUsername)
        UpdateCmd.Parameters.AddWithValue("@OldUsername", OldUsername)
        UpdateCmd.ExecuteNonQuery()
        conStats.Close()
        ' Only a rename of the current learner changes who is current.
        If Config.CurrentUser = OldUsername Then Config.CurrentUser = NewUsername
        ' The config is saved even when the renamed user is not the current one.
        SaveTXTConfig()
        LoadUserNames()
        SetStartUp(False)
    End Sub

End Class
