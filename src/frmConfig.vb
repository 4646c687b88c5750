''' <summary>
''' Edits the program's settings and previews the question catalogue picked in cmbUserDatabase.
''' Picking a catalogue opens that SQL Server CE file and reads its Config table of name and option
''' rows. From those rows it fills the class list and builds a description out of the creator and
''' questions entries kept in TempDatabase. Saving runs ConfigToConfigVar and then SaveConfig, and
''' when the catalogue file changed it first shows a restart notice and afterwards calls
''' SetStartUp(False).
''' </summary>
Public Class frmConfig

    Private Sub frmConfig_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Visible = False
        ' Closing is cancelled and the form is only hidden, so the same instance, with its control
        ' values, is reused when it is shown again.
        e.Cancel = True
    End Sub

    Private Sub mnuItemSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemSave.Click
        Me.Visible = False
        ' The check runs before ConfigToConfigVar, so it compares the stored catalogue name
        ' against the one now chosen in the combo box.
        If Config.QuestionFileName <> cmbUserDatabase.Text Then
            MsgBox("Belbeno's DLT is restarted now!", , "Restart!")
            'Save Config
            ConfigToConfigVar()
            SaveConfig()
            SetStartUp(False)
        Else
            'Save Config
            ConfigToConfigVar()
            SaveConfig()
        End If
    End Sub
    Private Sub mnuItemCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemCancel.Click
        Me.Visible = False
    End Sub
    Private Sub cmbUserDatabase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUserDatabase.SelectedIndexChanged
        ' The handler does nothing while the shared Loading flag is True.
        If Loading = False Then
            Dim QACnnstr As String
            Dim QACnn As System.Data.SqlServerCe.SqlCeConnection = Nothing
            Dim QACmdStr As String
            Dim QADataReader As System.Data.SqlServerCe.SqlCeDataReader
            Dim QACommand As System.Data.SqlServerCe.SqlCeCommand

            ' The database path is AppDir\Catalogs\ followed by the catalogue just picked.
            QACnnstr = AppDir & "\Catalogs\" & cmbUserDatabase.Text
            QACnn = New System.Data.SqlServerCe.SqlCeConnection("Data Source=" & QACnnstr & ";")

            ' Open connects to the chosen catalogue file, and a failure to open raises an
            ' exception out of this handler.
            QACnn.Open()

            QACmdStr = "SELECT * FROM Config"

            QACommand = New System.Data.SqlServerCe.SqlCeCommand(QACmdStr, QACnn)

            QADataReader = QACommand.ExecuteReader
            Dim QAString As String
            Dim SearchObject As Object

            While QADataReader.Read
                SearchObject = QADataReader.Item("ConfigName")
                ' Rows with any other ConfigName are ignored. Entries missing from the table leave
                ' the earlier TempDatabase values in place, and those show up in the summary.
                If SearchObject = "Classes" Then
                    ' Option holds class names separated by semicolons, so "A;B;C" gives three
                    ' entries. An empty Option still yields one empty entry.
                    ClassList = Split(CType(QADataReader.Item("Option"), String), ";")
                    cmbUserClass.Items.Clear()
                    For Each QAString In ClassList
                        cmbUserClass.Items.Add(QAString)
                    Next
                    cmbUserClass.Text = Config.UserClass
                    ' When the saved class is not in the list nothing is selected, and VB treats
                    ' Nothing = "" as True, so the first class is chosen.
                    If cmbUserClass.SelectedItem = "" Then
                        cmbUserClass.SelectedIndex = 0
                    End If
                ElseIf SearchObject = "CreatorName" Then
                    TempDatabase.CreatorName = QADataReader.Item("Option")
                ElseIf SearchObject = "CreatorAbout" Then
                    TempDatabase.CreatorAbout = QADataReader.Item("Option")
                ElseIf SearchObject = "QuestionsName" Then
                    TempDatabase.QuestionsName = QADataReader.Item("Option")
                ElseIf SearchObject = "QuestionsInformation" Then
                    TempDatabase.QuestionsInformation = QADataReader.Item("Option")
                End If
                ' Every row read advances the splash progress bar by one; Maximum is raised first
                ' so that Value never exceeds it.
                frmSplash.pgbPart.Maximum += 1
                frmSplash.pgbPart.Value = frmSplash.pgbPart.Value + 1

            End While

            ' The summary puts the questions name first, then the information line, then a blank
            ' line, then the creator's name and about text on separate lines.
            txtUserDatabaseInfo.Text = "" & TempDatabase.QuestionsName & _
            vbNewLine & "Information: " & TempDatabase.QuestionsInformation & _
            vbNewLine & vbNewLine & "Creator: " & TempDatabase.CreatorName & vbNewLine & _
            TempDatabase.CreatorAbout

            QACnn.Close()
        End If

    End Sub
End Class
