Imports System.Data.SqlServerCe

''' <summary>
''' Shared question logic: loading questions into the AllQuestions cache, showing them, checking
''' answers and keeping statistics. Answer slots are indexed 1 to 3 throughout, and index 0 is
''' unused or used as a flag.
''' </summary>
Module QuestionFunctions

    ''' <summary>
    ''' Palist die Antwort Farbe
    ''' </summary>
    ''' <remarks>
    ''' 0.2.6.0
    ''' </remarks>
    Public Sub ColorAnswerLabels()

        ' TicketAnswers(N) belongs to txtAnswerN whatever its position on screen. Gray marks True
        ' and white marks False.
        If TicketAnswers(1) = True Then
            frmFahrschule.txtAnswer1.BackColor = Color.Gray
        Else
            frmFahrschule.txtAnswer1.BackColor = Color.White
        End If

        If TicketAnswers(2) = True Then
            frmFahrschule.txtAnswer2.BackColor = Color.Gray
        Else
            frmFahrschule.txtAnswer2.BackColor = Color.White
        End If

        If TicketAnswers(3) = True Then
            frmFahrschule.txtAnswer3.BackColor = Color.Gray
        Else
            frmFahrschule.txtAnswer3.BackColor = Color.White
        End If

    End Sub

    ' D E P R E C A T E D ::
    ''' <summary>
    ''' Läd den Fahrklasseninfo in die Labels / PictureBox
    ''' </summary>
    ''' <param name="FahrKlasse">FahrKlasse als String (Klasse_XXX)</param>
    ''' <param name="QuesType">Questiontype, Additiv, Standart, Spezial</param>
    ''' <remarks></remarks>
    Public Sub LoadClassInfo(ByVal FahrKlasse As String, _
                         ByVal QuesType As String)

    End Sub

    ' D E P R E C A T E D ::
    ''' <summary>
    ''' Diese Funktion bestimmt dir Fragenkategorie
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub OrderQuestions()

    End Sub


    ''' <summary>
    ''' Läd die nächste Frage
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadNextQuestion()

        ' database info
        Dim QuestionDB As String

        ' db connection
        Dim SqlCecn As SqlCeConnection = Nothing
        Dim sCECmd As SqlCeCommand

        ' select statement
        Dim SelectCMD As String

        ' temp vars and countings
        Dim myQuestionID As Integer

        ' create db connection
        QuestionDB = AppDir & "\Catalogs\" & Config.QuestionFileName
        SqlCecn = New SqlCeConnection("Data Source=" & QuestionDB)

        ' open db connection
        SqlCecn.Open()

        ' gel random questionpack question nur die ID!
        SelectCMD = "SELECT ID, NEWID() As MyRandId FROM Questions WHERE Classes LIKE @UserClass"
        ' NEWID() gives each row a random key, so ExecuteScalar returns the ID from the first row
        ' of a random order.
        SelectCMD &= " ORDER BY MyRandId"

        sCECmd = New SqlCeCommand(SelectCMD, SqlCecn)
        ' The % wildcards match the user class anywhere inside the Classes text.
        sCECmd.Parameters.AddWithValue("@UserClass", "%" & Config.UserClass & "%")

        ' get next random Question
        myQuestionID = CInt(sCECmd.ExecuteScalar)
        ' The ID is stored in the current slot before the counter moves on.
        QuestionPack(CurrentQuestionDataSet).UsedQuestion = myQuestionID

        ' close db connection
        SqlCecn.Close()

        QuestionToGUI(myQuestionID)

        ' The counter rises to 31 at most and then stays there.
        If CurrentQuestionDataSet <= 30 Then
            CurrentQuestionDataSet = CurrentQuestionDataSet + 1
        End If

    End Sub

    Public Sub LoadQuestion(ByVal QuestionID As Integer)

        ' 0.2.7.4 not yet jet in use!

    End Sub

    ''' <summary>
    ''' Schaufelt Fragen vom Array in GUI Labels flott
    ''' </summary>
    ''' <param name="QuestionID">ID der Frage die geladen werden soll</param>
    ''' <remarks>
    ''' 0.2.6.0
    ''' </remarks>
    Public Sub QuestionToGUI(ByVal QuestionID As Integer)

        ' LoadAQuestion fills the cache from the current catalogue and also sets the picture box.
        LoadAQuestion(QuestionID)

        ' reorder answers first
        ReOrganizeAnswers()

        ' die grüne sauce in die Rädchen!       >^>
        CurrentQuestion.ID = AllQuestions(QuestionID).ID
        CurrentQuestion.QuestionID = AllQuestions(QuestionID).QuestionID
        CurrentQuestion.QuestionType = AllQuestions(QuestionID).QuestionType
        CurrentQuestion.Annex = AllQuestions(QuestionID).Annex
        CurrentQuestion.Category = AllQuestions(QuestionID).Category
        CurrentQuestion.Topic = AllQuestions(QuestionID).Topic
        CurrentQuestion.Classes = AllQuestions(QuestionID).Classes
        CurrentQuestion.Question = AllQuestions(QuestionID).Question
        CurrentQuestion.Answer1 = AllQuestions(QuestionID).Answer1
        CurrentQuestion.Answer2 = AllQuestions(QuestionID).Answer2
        CurrentQuestion.Answer3 = AllQuestions(QuestionID).Answer3
        CurrentQuestion.MistakePoints = AllQuestions(QuestionID).MistakePoints
        CurrentQuestion.PictureExists = AllQuestions(QuestionID).PictureExists
        CurrentQuestion.AnswerByte = AllQuestions(QuestionID).AnswerByte

        ' anzeigen tun erst alle labels wieder
        frmFahrschule.lblQuestion.Visible = True

        ' set all answers as False
        TicketAnswers(1) = False
        TicketAnswers(2) = False
        TicketAnswers(3) = False

        ' color answer labels to standart
        ColorAnswerLabels()

        frmFahrschule.lblCheck.Text = ""
        frmFahrschule.lblCheck.ForeColor = Color.Black
        frmFahrschule.lblCheck.Font = New Font("Nina", 7, FontStyle.Regular)

        ' Each pair is per question \ global. For example, "G[4\120]" means this question was
        ' asked 4 times out of 120 in total.
        frmFahrschule.lblCheck.Text = _
            "G[" & AllStatistiks(QuestionID).Gesamt & "\" & GlobalStatistik.Gesamt & "] " & _
            "R[" & AllStatistiks(QuestionID).Richtig & "\" & GlobalStatistik.Richtig & "] " & _
            "F[" & AllStatistiks(QuestionID).Falsch & "\" & GlobalStatistik.Falsch & "] " & _
            "P[" & GlobalStatistik.TestFehler & "\" & GlobalStatistik.FehlerPunkte & "] " & _
            "%[" & AllStatistiks(QuestionID).Ratio & "\" & GlobalStatistik.Ratio & "] "

        frmFahrschule.txtAnswer1.Text = AllQuestions(QuestionID).Answer1
        frmFahrschule.txtAnswer2.Text = AllQuestions(QuestionID).Answer2
        frmFahrschule.txtAnswer3.Text = AllQuestions(QuestionID).Answer3

        ' Double line breaks are collapsed to single ones before the question is sized.
        frmFahrschule.lblQuestion.Text = AllQuestions(QuestionID).ID & ". " & _
                        Replace(AllQuestions(QuestionID).Question, vbCrLf & vbCrLf, vbCrLf) & " "

        ' so, und die Frage stellen üble ;*
        AutoSize.AutoSizeLabel(frmFahrschule.lblQuestion)

    End Sub

    ''' <summary>
    ''' Ordnet die Antworten der Fragen neu an
    ''' </summary>
    ''' <remarks>0.2.6.0</remarks>
    Public Sub ReOrganizeAnswers()


        ' These are sized 0 to 3 and 0 to 2, but only indices 1 and up are used.
        Dim pos_answer(3) As Integer
        Dim OrderRnd(2) As Byte
        Dim numbertemp As Integer

        Dim j As Integer

        Dim rndRandom As New Random

        pos_answer(1) = 0
        ' The three slots sit 28 pixels apart.
        pos_answer(2) = 28
        pos_answer(3) = 56

        ' lets mix the answers
        For j = 1 To 6 ' 6
            ' Next(1, 4) excludes the upper bound, which gives 1 to 3.
            OrderRnd(1) = CByte(rndRandom.Next(1, 4))
            OrderRnd(2) = CByte(rndRandom.Next(1, 4))

            numbertemp = pos_answer(OrderRnd(1))
            pos_answer(OrderRnd(1)) = pos_answer(OrderRnd(2))
            pos_answer(OrderRnd(2)) = numbertemp
        Next j

        With frmFahrschule
            .txtAnswer1.Top = pos_answer(1)
            .txtAnswer2.Top = pos_answer(2)
            .txtAnswer3.Top = pos_answer(3)
        End With
    End Sub

    ''' <summary>
    ''' Checks if answers are ok
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckAnswers()

        Dim date_today As String
        Dim tempbyte As Byte
        Dim tempbool(3) As Boolean
        ' tempbool(0) means all answers are correct. It stays True unless a mismatch is found.
        tempbool(0) = True

        Dim ratio As Integer

        ' get byte from current question != anser given
        tempbyte = CurrentQuestion.AnswerByte

        ' AnswerByte is decoded from the high bit down: bit 0 is answer 1, bit 1 is answer 2, bit
        ' 2 is answer 3. For example, 5 = 4 + 1 means answers 1 and 3 are correct. Only values 0
        ' to 7 decode this way.
        For l = 3 To 1 Step -1
            If (tempbyte Mod (2 ^ (l - 1)) + (2 ^ (l - 1)) = tempbyte And tempbyte > 0) Then
                tempbyte -= CByte((2 ^ (l - 1)))
                tempbool(l) = True
            Else
                tempbool(l) = False
            End If
        Next l

        ' After this loop, TicketAnswers always holds the correct pattern.
        For i = 1 To 3
            If tempbool(i) <> TicketAnswers(i) Then
                TicketAnswers(i) = tempbool(i)
                tempbool(0) = False
            End If
        Next i

        frmFahrschule.lblCheck.Text = ""

        'Check ende :: bool(0) = true = ALLE richtig

        frmFahrschule.lblCheck.Font = New Font("Tahoma", 9, FontStyle.Bold)

        Dim SqlCecn As SqlCeConnection = Nothing
        Dim RecSet As SqlCeDataReader
        Dim SqlCeCmd As SqlCeCommand

        ' database info
        Dim StatsDB As String

        Dim cmd As String

        Dim stats_richtig As Integer
        Dim stats_falsch As Integer
        Dim stats_gesamt As Integer

        StatsDB = AppDir & "\Stats.sdf"

        ' create db connection
        SqlCecn = New SqlCeConnection("Data Source=" & StatsDB)

        ' open db connection
        SqlCecn.Open()


        ' This reads the current learner's stats row for this question within the current catalog
        ' file only.
        cmd = "SELECT StatsRight, StatsGesamt FROM Stats WHERE " & _
              "QuestionID = '" & CurrentQuestion.ID & "' " & _
              "AND QuestionFile = @QuestionFile AND UserID = @UserID"

        SqlCeCmd = New SqlCeCommand(cmd, SqlCecn)
        SqlCeCmd.Parameters.AddWithValue("@QuestionFile", Config.QuestionFileName)
        SqlCeCmd.Parameters.AddWithValue("@UserID", Config.CurrentUserID)
        RecSet = SqlCeCmd.ExecuteReader

        RecSet.Read()

        If tempbool(0) Then   ' Richtig war
            With frmFahrschule
                .lblCheck.Text = "RICHTIG!"
                .lblCheck.ForeColor = Color.Green
            End With

            ' add to test variables
            QuestionStatistik.Richtig += 1
            GlobalStatistik.Richtig += 1

            ' add to session statistics
            stats_richtig = CInt(RecSet("StatsRight") + 1)
            stats_gesamt = CInt(RecSet("StatsGesamt") + 1)

        Else                  ' Falsch war quasi
            With frmFahrschule
                .lblCheck.Text = "FALSCH!"
                .lblCheck.ForeColor = Color.Red
            End With

            'add to test variables
            QuestionStatistik.Falsch += 1
            GlobalStatistik.Falsch += 1
            With GlobalStatistik
                .FehlerPunkte += CurrentQuestion.MistakePoints
            End With


            ' wenn falsch korrektur Antworten aufzeigen
            TicketAnswers(1) = tempbool(1)
            TicketAnswers(2) = tempbool(2)
            TicketAnswers(3) = tempbool(3)

            ' add to question pack mistake counter
            If NeedQuestionPack = True Then
                QuestionPackWrongQuestions += 1
                QuestionPackMistakePoints += CurrentQuestion.MistakePoints
            End If

            ColorAnswerLabels()

            ' add to session statistics
            stats_richtig = CInt(RecSet("StatsRight"))
            stats_gesamt = CInt(RecSet("StatsGesamt") + 1)

        End If

        ' For example, 7 total and 5 right gives 2 wrong, and the ratio is Int(5 / 7 * 100) = 71.
        stats_falsch = stats_gesamt - stats_richtig
        ' Int truncates, so the ratio is a whole percentage rounded down.
        ratio = CInt(Int(stats_richtig / stats_gesamt * 100))

        date_today = DateTime.Now.ToString("yyyyMMdd")

        cmd = "UPDATE Stats SET StatsRight = '" & stats_richtig & _
                                "', StatsWrong = '" & stats_falsch & _
                                "', StatsGesamt = '" & stats_gesamt & _
                                "', StatsRatio = '" & ratio & _
                                "', CurrentDate = '" & date_today & "'" & _
                                " WHERE QuestionID = '" & CurrentQuestion.ID & "'" & _
                                " AND QuestionFile = @QuestionFile AND UserID = @UserID"

        SqlCeCmd = New SqlCeCommand(cmd, SqlCecn)
        SqlCeCmd.Parameters.AddWithValue("@QuestionFile", Config.QuestionFileName)
        SqlCeCmd.Parameters.AddWithValue("@UserID", Config.CurrentUserID)
        SqlCeCmd.ExecuteNonQuery()

        SqlCecn.Close()
    End Sub

    Public Sub SaveStatistik()

        ' Obsolete

    End Sub

    ''' <summary>
    ''' Prelädt die ganzen Fragen im Array
    ''' </summary>
    ''' <remarks>0.2.7.x</remarks>
    Public Sub PreLoadQuestions()

        ' don't freeze gui update
        frmSplash.pgbPart.Value = 0

        Dim iQuestionID As Integer
        Dim iCountQuestions As Integer

        Dim SqlCecn As SqlCeConnection = Nothing
        Dim ReaderCe As SqlCeDataReader
        Dim sCECmd As SqlCeCommand

        ' database info
        Dim QuestionDB As String

        Dim SelectCMD As String

        ' create db connection
        QuestionDB = AppDir & "\Catalogs\" & Config.QuestionFileName
        SqlCecn = New SqlCeConnection("Data Source=" & QuestionDB & ";")

        ' open db connection
        SqlCecn.Open()

        ' first count the whole table
        SelectCMD = "SELECT COUNT(*) FROM Questions"
        sCECmd = New SqlCeCommand(SelectCMD, SqlCecn)
        iCountQuestions = CInt(sCECmd.ExecuteScalar)
        ' The row count sets the progress bar length before the loop starts.
        frmSplash.pgbPart.Maximum = iCountQuestions

        SelectCMD = "SELECT * FROM Questions ORDER BY ID ASC"
        ' bei der Initialisation alle einladen
        sCECmd = New SqlCeCommand(SelectCMD, SqlCecn)
        ReaderCe = sCECmd.ExecuteReader()

        ' now read all fields into the array
        While ReaderCe.Read()

            iQuestionID = CInt(ReaderCe("ID"))

            ' The array is indexed by database ID, not by row position, so it must be larger than
            ' the highest ID.
            AllQuestions(iQuestionID).ID = iQuestionID
            AllQuestions(iQuestionID).QuestionID = _
                CStr(ReaderCe("QuestionID"))

            AllQuestions(iQuestionID).QuestionType = _
                ReaderCe("QuestionType").ToString

            AllQuestions(iQuestionID).Annex = _
                ReaderCe("Annex").ToString

            AllQuestions(iQuestionID).Category = _
                ReaderCe("Category").ToString

            AllQuestions(iQuestionID).Topic = _
                ReaderCe("Topic").ToString

            AllQuestions(iQuestionID).Classes = _
                ReaderCe("Classes").ToString

            AllQuestions(iQuestionID).Question = _
                ReaderCe("Question").ToString

            AllQuestions(iQuestionID).Answer1 = _
                ReaderCe("Answer1").ToString

            AllQuestions(iQuestionID).Answer2 = _
                ReaderCe("Answer2").ToString

            AllQuestions(iQuestionID).Answer3 = _
                ReaderCe("Answer3").ToString

            AllQuestions(iQuestionID).MistakePoints = _
                CInt(ReaderCe("MistakePoints"))

            ' AnswerByte must fit 0 to 255, or CByte throws.
            AllQuestions(iQuestionID).AnswerByte = _
                CByte(ReaderCe("AnswerByte"))

            ' the small weird image problem ;*
            If Len(ReaderCe("Picture").ToString) <> 0 Then
                AllQuestions(iQuestionID).PictureExists = True
            Else
                AllQuestions(iQuestionID).PictureExists = False
            End If

            ' When IDs reach or pass the row count, Maximum is raised first so that Value never
            ' exceeds it.
            If iQuestionID < iCountQuestions Then
                frmSplash.pgbPart.Value += 1
            Else
                frmSplash.pgbPart.Maximum += 1
                frmSplash.pgbPart.Value += 1
            End If

        End While

        SqlCecn.Close()
    End Sub

    ''' <summary>
    ''' Loads a single row into the cache and shows its picture, or dummy.jpg if there is none.
    ''' </summary>
    Public Sub LoadAQuestion(ByVal QuestionID As Integer)

        Dim iQuestionID As Integer
        Dim iCountQuestions As Integer

        Dim SqlCecn As SqlCeConnection = Nothing
        Dim ReaderCe As SqlCeDataReader
        Dim sCECmd As SqlCeCommand

        Dim PicByteList() As Byte

        ' create db connection
        Dim QuestionDB As String = AppDir & "\Catalogs\" & Config.QuestionFileName
        SqlCecn = New SqlCeConnection("Data Source=" & QuestionDB & ";")

        Dim ImageSearchCMD As String

        ' open db connection
        SqlCecn.Open()

        ImageSearchCMD = "SELECT * FROM QUESTIONS WHERE ID = '" & QuestionID & "'"

        sCECmd = New SqlCeCommand(ImageSearchCMD, SqlCecn)
        ReaderCe = sCECmd.ExecuteReader

        While ReaderCe.Read()

            iQuestionID = CInt(ReaderCe("ID"))

            AllQuestions(iQuestionID).ID = iQuestionID
            AllQuestions(iQuestionID).QuestionID = _
                CStr(ReaderCe("QuestionID"))

            AllQuestions(iQuestionID).QuestionType = _
                ReaderCe("QuestionType").ToString

            AllQuestions(iQuestionID).Annex = _
                ReaderCe("Annex").ToString

            AllQuestions(iQuestionID).Category = _
                ReaderCe("Category").ToString

            AllQuestions(iQuestionID).Topic = _
                ReaderCe("Topic").ToString

            AllQuestions(iQuestionID).Classes = _
                ReaderCe("Classes").ToString

            AllQuestions(iQuestionID).Question = _
                ReaderCe("Question").ToString

            AllQuestions(iQuestionID).Answer1 = _
                ReaderCe("Answer1").ToString

            AllQuestions(iQuestionID).Answer2 = _
                ReaderCe("Answer2").ToString

            AllQuestions(iQuestionID).Answer3 = _
                ReaderCe("Answer3").ToString

            AllQuestions(iQuestionID).MistakePoints = _
                CInt(ReaderCe("MistakePoints"))

            AllQuestions(iQuestionID).AnswerByte = _
                CByte(ReaderCe("AnswerByte"))

            ' The picture shown so far is released before another takes its place.
            If frmFahrschule.pcbPic.Image IsNot Nothing Then frmFahrschule.pcbPic.Image.Dispose()

            ' the small weird image problem ;*
            If Len(ReaderCe("Picture").ToString) <> 0 Then

                AllQuestions(iQuestionID).PictureExists = True

                ' The image bytes go through a file because Bitmap is built from a path here.
                PicByteList = DirectCast(ReaderCe("Picture"), Byte())

                Dim fsPicFile As New System.IO.FileStream(AppDir & "\TempPic.jpg", _
                    System.IO.FileMode.Create, System.IO.FileAccess.Write)

                Dim bmPicBinary As New System.IO.BinaryWriter(fsPicFile)


                bmPicBinary.Write(PicByteList)
                bmPicBinary.Close()

                fsPicFile.Close()

                ' Shown as a 32 bpp copy: libgdiplus draws no 24 bpp JPEG on an X window. The bitmap
                ' read from the file is disposed at once, so it holds TempPic.jpg no longer.
                Dim bmTempPic As New Bitmap(System.IO.Path.Combine(AppDir, "TempPic.jpg"))
                frmFahrschule.pcbPic.Image = New Bitmap(bmTempPic)
                bmTempPic.Dispose()
            Else
                AllQuestions(iQuestionID).PictureExists = False

                frmFahrschule.pcbPic.Image = New Bitmap(System.IO.Path.Combine(AppDir, "dummy.jpg"))

            End If

            ' iCountQuestions stays 0 here, so each row takes the second branch and Maximum rises
            ' together with Value.
            If iQuestionID < iCountQuestions Then
                frmSplash.pgbPart.Value += 1
            Else
                frmSplash.pgbPart.Maximum += 1
                frmSplash.pgbPart.Value += 1
            End If
        End While

        SqlCecn.Close()

    End Sub

    ''' <summary>
    ''' Picks a random question for the current pack slot. It must match the class, the slot's
    ''' QuestionID pattern and the picture requirement, and it must not be already used in an
    ''' earlier slot.
    ''' </summary>
    Public Sub GetValidQuestionPackQuestion()

        ' database info
        Dim QuestionDB As String

        ' db connection
        Dim SqlCecn As SqlCeConnection = Nothing
        Dim sCECmd As SqlCeCommand

        ' select statement
        Dim SelectCMD As String

        ' temp vars and countings
        Dim myQuestionID As Integer
        Dim i As Integer

        ' create db connection
        QuestionDB = AppDir & "\Catalogs\" & Config.QuestionFileName
        SqlCecn = New SqlCeConnection("Data Source=" & QuestionDB)

        ' open db connection
        SqlCecn.Open()

        ' gel random questionpack question nur die ID!
        SelectCMD = "SELECT ID, NEWID() As MyRandId FROM Questions WHERE Classes LIKE @UserClass" & _
        " AND QuestionID LIKE @QuestionID" & _
        GetPictureNeedQuery()

        If CurrentQuestionDataSet > 1 Then
            For i = 1 To CurrentQuestionDataSet - 1
                ' Every earlier slot's ID is excluded, so no question repeats within a pack.
                SelectCMD &= " AND NOT ID = '" & QuestionPack(i).UsedQuestion & "'"
            Next i
        End If

        SelectCMD &= " ORDER BY MyRandId"

        sCECmd = New SqlCeCommand(SelectCMD, SqlCecn)
        sCECmd.Parameters.AddWithValue("@UserClass", "%" & Config.UserClass & "%")
        ' The slot's QuestionID is used as the LIKE pattern exactly as stored, with no wildcards
        ' added.
        sCECmd.Parameters.AddWithValue("@QuestionID", QuestionPack(CurrentQuestionDataSet).QuestionID)

        ' get next random Question
        myQuestionID = CInt(sCECmd.ExecuteScalar)
        QuestionPack(CurrentQuestionDataSet).UsedQuestion = myQuestionID

        ' close db connection
        SqlCecn.Close()

        ' The counter moves on before the GUI update, so the next call fills the following slot.
        CurrentQuestionDataSet = CurrentQuestionDataSet + 1

        QuestionToGUI(myQuestionID)

    End Sub


    ''' <summary>
    ''' Returns "yes" to require a picture, "no" to forbid one, and anything else to add no filter.
    ''' The text starts with " AND", so it must follow a WHERE clause.
    ''' </summary>
    Public Function GetPictureNeedQuery() As String

        ' _0.2.7.7 need to check if pic's needed
        If QuestionPack(CurrentQuestionDataSet).Picture = "yes" Then
            Return " AND NOT Picture IS NULL"
        ElseIf QuestionPack(CurrentQuestionDataSet).Picture = "no" Then
            Return " AND Picture IS NULL"
        Else
            Return ""
        End If

    End Function

    Public Function GetOrderString() As String

        Dim rand As New Random
        Dim RandomOrderNumber As Integer
        Dim OrderCMD As String

        OrderCMD = ""
        ' This yields 1 to 9. The first three orders get 2/9 of the draws each, and StatsRatio
        ' gets 3/9.
        RandomOrderNumber = rand.Next(1, 10)

        ' order for big questionpack
        Select Case RandomOrderNumber
            Case 1, 2
                ' erst die Fragen die richtig waren
                OrderCMD = "ORDER BY Stats.StatsRight ASC, RAND()"

            Case 3, 4
                ' dann die Fragen die falsch waren
                OrderCMD = "ORDER BY Stats.StatsWrong DESC, RAND()"

            Case 5, 6
                ' dann die am wenigsten gestellten Fragen
                OrderCMD = "ORDER BY Stats.StatsGesamt ASC, RAND()"

            Case 7, 8, 9
                ' oder die mit der schlechtesten Erfolgsrate
                OrderCMD = "ORDER BY Stats.StatsRatio ASC, RAND()"
        End Select

        Return OrderCMD
    End Function

    ''' <summary>
    ''' A pack with no wrong answers always passes.
    ''' </summary>
    Public Function CheckQuestionPackPassed() As Boolean

        Dim i As Integer

        Dim LastRule As Integer
        Dim TempString(1) As String

        Dim Passed As Boolean

        LastRule = QuestionPackPassedRules.Length - 1
        Passed = True

        ' ok check if mistakes on a certain answer optimate!
        If QuestionPackWrongQuestions > 0 Then
            ' Not passed unless the rule for this count of wrong questions allows the points; a
            ' rule for another count is passed over.
            Passed = False
            For i = 0 To LastRule
                ' Rules have the form "wrong-maxpoints". For example, "2-6" passes with 2 wrong
                ' questions and at most 6 mistake points. Both parts are compared to numbers by
                ' implicit conversion.
                TempString = Split(QuestionPackPassedRules(i), "-")

                If QuestionPackWrongQuestions = TempString(0) Then
                    ' check if mistake points better than example 2-6 => 2Q's + max 6 points
                    If QuestionPackMistakePoints <= TempString(1) Then
                        ' if yeah passed ok
                        Passed = True
                        Exit For
                    Else
                        Passed = False
                        Exit For
                    End If
                End If
            Next i
        End If

        Return Passed

    End Function

End Module
