' Loads and saves the program's settings from three places: the two-line text file config.cfg, the
' Stats.sdf database holding users and their per-question statistics, and the chosen question
' catalog .sdf under the Catalogs folder. LoadConfig runs the loaders in dependency order, since
' the text file gives the user name that selects the Users row, and that row gives the catalog
' file name and class used by the catalog loader and the form lists. Loaded values go into the
' shared Config and CurrentDatabase objects, the QuestionPack arrays and controls on frmConfig,
' while the progress bar on frmSplash tracks each step. SaveConfig writes Config back to the text
' file and the user's Users row, so ConfigToConfigVar must copy the form's values into Config
' first.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text

Module Config_Functions

#Region "load&save configuration"
    '-----------------------------------------------------------------------------------------
    '-------------------- load sub ----------------------------------------------------------
    '-----------------------------------------------------------------------------------------

    Public Sub LoadDatabaseNames()
        Dim mDirInfo As New DirectoryInfo(AppDir & "\Catalogs")
        Dim cFiles() As FileInfo
        ' Only catalog files with the .sdf extension are offered, listed by file name alone,
        ' because the loaders later rebuild the full path as AppDir\Catalogs\ plus that name.
        cFiles = mDirInfo.GetFiles("*.sdf")
        Dim thisFile As FileInfo
        frmConfig.cmbUserDatabase.Items.Clear()
        For Each thisFile In cFiles
            frmConfig.cmbUserDatabase.Items.Add(thisFile.Name)
        Next
        ' Config.QuestionFileName must already be set by LoadSQLUserConfig, which is why
        ' LoadConfig calls this loader last.
        frmConfig.cmbUserDatabase.Text = Config.QuestionFileName
    End Sub

    Public Sub LoadTXTConfig()
        ' The file holds the user name on the first line and the start-screen flag on the second,
        ' the same layout SaveTXTConfig writes.
        Dim tR As New StreamReader(AppDir & "\config.cfg", Encoding.Default)
        Config.CurrentUser = tR.ReadLine()
        Dim tmp As String = tR.ReadLine()
        ' Only the exact value showUsers turns the users screen on; any other text, or a missing
        ' second line (Nothing), gives False.
        If tmp = "showUsers" Then
            Config.UsersScreenStartUp = True
        Else
            Config.UsersScreenStartUp = False
        End If
        tR.Close()
    End Sub

    Public Sub SaveTXTConfig()
        ' FileMode.Create truncates an existing config.cfg, so the file always holds just the two
        ' lines written below.
        Dim fStream As New FileStream(AppDir & "\config.cfg", FileMode.Create, FileAccess.ReadWrite)
        Dim tW As New StreamWriter(fStream)
        tW.WriteLine(Config.CurrentUser)
        If Config.UsersScreenStartUp = True Then
            tW.WriteLine("showUsers")
        Else
            tW.WriteLine("showMainScreen")
        End If
        ' Closing the writer flushes the buffered lines before the stream itself is closed.
        tW.Close()
        fStream.Close()
    End Sub

    Public Sub SQLQuestionMaxDataSet()
        Dim DB As SqlCeConnection = Nothing
        Dim CMD As SqlCeCommand
        Dim SQL As String
        ' The catalog is the file named in Config.QuestionFileName, so that name must be loaded
        ' from the Users row before this runs.
        Dim source As String = AppDir & "\Catalogs\" & Config.QuestionFileName
        DB = New SqlCeConnection("Data Source=" & source & ";")
        ' Descending order makes the scalar the highest ID. An empty Questions table makes
        ' ExecuteScalar return Nothing, which CInt turns into 0.
        SQL = "SELECT ID FROM Questions ORDER BY ID DESC"
        CMD = New SqlCeCommand(SQL, DB)
        DB.Open()
        Config.MaxDataSet = CInt(CMD.ExecuteScalar())
        DB.Close()
    End Sub

    Public Sub LoadSQLQuestionPackConfig()
        Dim ItemCount As Integer
        Dim DB As SqlCeConnection = Nothing
        Dim SqlReader As SqlCeDataReader
        Dim CMD As SqlCeCommand
        Dim SQL As String
        Dim source As String = AppDir & "\Catalogs\" & Config.QuestionFileName
        DB = New SqlCeConnection("Data Source=" & source & ";")
        DB.Open()
        SQL = "SELECT COUNT(*) FROM Config"
        CMD = New SqlCeCommand(SQL, DB)
        ' The bar's maximum is the row count of Config plus that of QuestionMixture, because each
        ' row read below advances it by one; for example 6 Config rows and 20 mixture rows give a
        ' maximum of 26.
        ItemCount = CType(CMD.ExecuteScalar(), Integer)
        SQL = "SELECT COUNT(*) FROM QuestionMixture"
        CMD = New SqlCeCommand(SQL, DB)
        ItemCount = CMD.ExecuteScalar() + ItemCount
        frmSplash.pgbPart.Maximum = ItemCount
        frmSplash.pgbPart.Value = 0

        SQL = "SELECT * FROM Config"
        CMD = New SqlCeCommand(SQL, DB)
        SqlReader = CMD.ExecuteReader()
        Dim Data As Object
        While SqlReader.Read()
            Data = SqlReader("ConfigName")
            ' Each Config row is a name/value pair; rows with a name not matched here still
            ' advance the progress bar but set nothing.
            If Data = "Classes" Then
                ' The class list is stored as one semicolon-separated value, so "5a;5b" becomes
                ' two combo box entries, 5a and 5b.
                ClassList = Split(CType(SqlReader("Option"), String), ";")
                frmConfig.cmbUserClass.Items.Clear()
                Dim thisItem As String
                For Each thisItem In ClassList
                    frmConfig.cmbUserClass.Items.Add(thisItem)
                Next
                ' Config.UserClass comes from the Users row, so LoadSQLUserConfig has to run
                ' before this loader.
                frmConfig.cmbUserClass.Text = Config.UserClass
            ElseIf Data = "CreatorName" Then
                CurrentDatabase.CreatorName = CType(SqlReader("Option"), String)
            ElseIf Data = "CreatorAbout" Then
                CurrentDatabase.CreatorAbout = CType(SqlReader("Option"), String)
            ElseIf Data = "QuestionsName" Then
                CurrentDatabase.QuestionsName = CType(SqlReader("Option"), String)
            ElseIf Data = "QuestionsInformation" Then
                CurrentDatabase.QuestionsInformation = CType(SqlReader("Option"), String)
            ElseIf Data = "PassedRule" Then
                ' Pass rules are kept as the raw semicolon-separated parts, in stored order.
                QuestionPackPassedRules = Split(CType(SqlReader("Option"), String), ";")
            ElseIf Data = "QuestionMixtureCount" Then
                QuestionPackCount = CType(SqlReader("Option"), Integer)
            End If
            frmSplash.pgbPart.Value += 1
        End While
        SqlReader.Dispose()

        ' The info box shows the pack name, a line with its information, a blank line, then the
        ' creator's name and the creator's description on separate lines.
        frmConfig.txtUserDatabaseInfo.Text = "" + CurrentDatabase.QuestionsName + vbCrLf + _
                                               "Information: " + CurrentDatabase.QuestionsInformation + _
                                               vbCrLf + vbCrLf + "Creator: " + CurrentDatabase.CreatorName + _
                                               vbCrLf + CurrentDatabase.CreatorAbout
        frmConfig.chkUserShowStartup.Checked = Config.UsersScreenStartUp

        SQL = "SELECT * FROM QuestionMixture ORDER BY QuestionNumber ASC"
        CMD = New SqlCeCommand(SQL, DB)
        SqlReader = CMD.ExecuteReader()
        While SqlReader.Read()
            ' QuestionNumber is used directly as the index into QuestionPack, so every stored
            ' number must fall within that array's bounds.
            QuestionPack(CType(SqlReader("QuestionNumber"), Integer)).QuestionID = CType(SqlReader("QuestionID"), String)
            QuestionPack(CType(SqlReader("QuestionNumber"), Integer)).Picture = SqlReader("Picture").ToString()
            frmSplash.pgbPart.Value += 1
        End While
        SqlReader.Dispose()
        CMD.Dispose()
        DB.Close()
        frmSplash.pgbPart.Value = frmSplash.pgbPart.Maximum
    End Sub

    Public Sub LoadSQLUserConfig()
        ' Two steps are counted: reading the user row, then checking or creating that user's
        ' statistics.
        frmSplash.pgbPart.Maximum = 2
        frmSplash.pgbPart.Value = 0

        Dim DB As SqlCeConnection = Nothing
        Dim source As String = AppDir & "\Stats.sdf"
        DB = New SqlCeConnection("Data Source=" & source & ";")
        DB.Open()
        Dim sqlReader As SqlCeDataReader
        Dim CMD As SqlCeCommand
        Dim SQL As String

        SQL = "SELECT * FROM Users WHERE Username = @Username"
        CMD = New SqlCeCommand(SQL, DB)
        ' The user is matched by name from config.cfg; a Nothing name is sent as an empty string.
        ' If no row matches, CurrentUserID, UserClass and QuestionFileName keep their earlier
        ' values.
        CMD.Parameters.AddWithValue("@Username", If(Config.CurrentUser, ""))
        sqlReader = CMD.ExecuteReader
        While sqlReader.Read()
            Config.CurrentUserID = CInt(sqlReader("ID"))
            Config.UserClass = sqlReader("UserClass").ToString()
            Config.QuestionFileName = sqlReader("CurrentQuestionFile").ToString()
            ' Only the first matching Users row is used.
            Exit While
        End While
        ' This needs the QuestionFileName just read, since it opens that catalog to find the
        ' highest question ID.
        SQLQuestionMaxDataSet()
        frmSplash.pgbPart.Value += 1

        SQL = "SELECT * FROM Stats WHERE UserID= '" & Config.CurrentUserID & "' AND QuestionFile = @QuestionFile"
        CMD = New SqlCeCommand(SQL, DB)
        CMD.Parameters.AddWithValue("@QuestionFile", If(Config.QuestionFileName, ""))
        ' With no statistics row for this user and catalog, ExecuteScalar returns Nothing and Len
        ' gives 0, which triggers creation of empty statistics below.
        Dim dbRows As Integer = Len(CMD.ExecuteScalar())

        If dbRows = 0 Then
            Dim StatsDB As SqlCeConnection = Nothing
            Dim statssource As String = AppDir & "\Catalogs\" & Config.QuestionFileName
            StatsDB = New SqlCeConnection("Data Source=" & statssource & ";")
            StatsDB.Open()
            SQL = "SELECT ID FROM Questions ORDER BY ID DESC"
            CMD = New SqlCeCommand(SQL, StatsDB)
            ' An empty Questions table gives Nothing, which converts to 0, so the loop below
            ' inserts nothing.
            Config.MaxDataSet = CType(CMD.ExecuteScalar(), Integer)
            StatsDB.Close()
            frmSplash.lblSplash.Text = "Create Empty Statistics (" & Config.CurrentUser & ";" & Config.QuestionFileName & ")"
            ' The bar already stands at 1 from the first step, so one insert per question fills it
            ' exactly; with MaxDataSet = 3 the maximum is 4 and three inserts take the value from
            ' 1 to 4.
            frmSplash.pgbPart.Maximum = Config.MaxDataSet + 1
            ' DoEvents lets the splash screen repaint the new label before the possibly long
            ' insert loop.
            Application.DoEvents()
            ' Only elements 1 and 2 are used; each insert is built as part 1, the question ID,
            ' then part 2.
            Dim strSQLstatement(2) As String
            ' For user ID 5 and question 2 the statement ends VALUES ('5', '2', @QuestionFile,
            ' '0', '0', '0', '0', '0'), giving each question zeroed counters.
            strSQLstatement(1) = "INSERT INTO Stats (UserID, QuestionID, QuestionFile, StatsRight, StatsWrong, StatsGesamt, StatsRatio, CurrentDate) VALUES ('" & Config.CurrentUserID & "', '"
            strSQLstatement(2) = "', @QuestionFile, '0', '0', '0', '0', '0')"

            ' Question IDs are assumed to run from 1 to the highest ID, one statistics row per ID.
            For I As Integer = 1 To Config.MaxDataSet
                SQL = strSQLstatement(1) & I & strSQLstatement(2)
                ' The inserts go to Stats.sdf through DB, not to the catalog connection closed
                ' above.
                CMD = New SqlCeCommand(SQL, DB)
                CMD.Parameters.AddWithValue("@QuestionFile", If(Config.QuestionFileName, ""))
                CMD.ExecuteNonQuery()
                CMD.Dispose()
                frmSplash.pgbPart.Value += 1
            Next
        End If
        frmSplash.lblSplash.Text = "Loading Config..."
        Application.DoEvents()
        CMD.Dispose()
        sqlReader.Dispose()
        DB.Close()
        frmSplash.pgbPart.Value = frmSplash.pgbPart.Maximum
    End Sub
#End Region

#Region "save configuration"
    '-----------------------------------------------------------------------------------------
    '-------------------- save sub ----------------------------------------------------------
    '-----------------------------------------------------------------------------------------
    Public Sub SaveSQLConfig()
    End Sub

    Public Sub SaveSQLUserConfig()
        Dim DB As SqlCeConnection = Nothing
        Dim source As String = AppDir & "\Stats.sdf"
        DB = New SqlCeConnection("Data Source=" & source)
        Dim CMD As SqlCeCommand
        Dim SQL As String
        ' The row is chosen by user name, so if that name has no Users row nothing is updated and
        ' no error is raised.
        SQL = "UPDATE Users SET UserClass = @UserClass, CurrentQuestionFile = @QuestionFile WHERE Username = @Username"
        CMD = New SqlCeCommand(SQL, DB)
        ' Nothing values are replaced by empty strings so that every parameter carries a value.
        CMD.Parameters.AddWithValue("@UserClass", If(Config.UserClass, ""))
        CMD.Parameters.AddWithValue("@QuestionFile", If(Config.QuestionFileName, ""))
        CMD.Parameters.AddWithValue("@Username", If(Config.CurrentUser, ""))
        DB.Open()
        CMD.ExecuteNonQuery()
        DB.Close()
    End Sub

    Public Sub SaveSQLQuestionPackConfig()
    End Sub
    '-----------------------------------------------------------------------------------------
    '-------------------- load/save sub ----------------------------------------------------------
    '-------------------- Load/save gruppierung ----------------------------------------------------------
    '-----------------------------------------------------------------------------------------
#End Region

    ''' <summary>
    ''' The order matters: each loader reads Config fields that the loader before it has filled in.
    ''' </summary>
    Public Sub LoadConfig()
        LoadTXTConfig()
        LoadSQLUserConfig()
        LoadSQLQuestionPackConfig()
        LoadDatabaseNames()
    End Sub

    ''' <summary>
    ''' Config should hold the form's values before this runs, via ConfigToConfigVar when the
    ''' configuration window closes.
    ''' </summary>
    Public Sub SaveConfig()
        SaveTXTConfig()
        SaveSQLUserConfig()
        SaveSQLQuestionPackConfig()
    End Sub

    '-----------------------------------------------------------------------------------------
    '------------------- Danger Function DO NOT CALL EXCEPT CLOSE CONFIG WINDOW -------------------------------------
    '-----------------------------------------------------------------------------------------
    Public Sub ConfigToConfigVar()
        ' This overwrites the loaded Config fields with whatever the controls show, so a later
        ' SaveConfig stores the form's choices.
        Config.QuestionFileName = frmConfig.cmbUserDatabase.Text
        Config.UserClass = frmConfig.cmbUserClass.Text
        Config.UsersScreenStartUp = frmConfig.chkUserShowStartup.Checked
    End Sub

    '-----------------------------------------------------------------------------------------
    '------------------- Convert yes/no to true/false and true/false to yes/no -------------------------------------
    '-----------------------------------------------------------------------------------------
    Public Function YesNoToBoolean(ByVal YesNo As String) As Boolean
        ' Any value not equal to "yes", Nothing included, gives False.
        If YesNo = "yes" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The output of this function round-trips through YesNoToBoolean: True gives "yes" and back
    ''' True, and False gives "no" and back False.
    ''' </summary>
    Public Function BooleanToYesNo(ByVal YesNo As Boolean) As String
        If YesNo = True Then
            Return "yes"
        Else
            Return "no"
        End If
    End Function

End Module
