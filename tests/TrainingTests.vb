Imports Xunit

Public Class TrainingTests

    Private Shared Function Stats(ByVal questionID As Integer) As Object
        ' Returns "right|wrong|total|ratio" as one string, so a single scalar compares all four.
        ' It filters only by question, so it fits tests where one learner has rows.
        Return Query("SELECT StatsRight || '|' || StatsWrong || '|' || StatsGesamt || '|' || StatsRatio FROM Stats WHERE QuestionID = @p0", questionID)
    End Function

    <Fact>
    Public Sub TrainChecksTheTickedAnswersAndCountsThemInTheStatistics()
        UseFreshData()
        SetStartUp()
        Forms.frmMain.Show()
        Forms.frmMain.btnTraining.PerformClick()
        Dim f As frmFahrschule = Forms.frmFahrschule
        Dim boxes() As TextBox = {f.txtAnswer1, f.txtAnswer2, f.txtAnswer3}
        Assert.Contains("B", CurrentQuestion.Classes)

        ' Right: tap the right answers, OK.
        Dim first As Integer = CurrentQuestion.ID
        For i As Integer = 1 To 3
            ' Answer i is right when bit i-1 of AnswerByte is set, so only the right answers are
            ' tapped.
            If IsRightAnswer(i) Then Tap(boxes(i - 1))
        Next
        f.MenuOK.PerformClick()
        Assert.Equal("RICHTIG!", f.lblCheck.Text)
        ' One right, no wrong, one asked, ratio 100 in percent.
        Assert.Equal("1|0|1|100", Stats(first))

        ' OK again loads the next question, unchecked.
        f.MenuOK.PerformClick()
        ' A black label shows the new question has not been checked yet.
        Assert.Equal(Color.Black, f.lblCheck.ForeColor)
        Assert.Contains("B", CurrentQuestion.Classes)

        ' Wrong: tap a wrong answer, OK; the right answers are shown and the points counted.
        Dim second As Integer = CurrentQuestion.ID
        Dim pointsBefore As Integer = GlobalStatistik.FehlerPunkte
        TapAWrongAnswer()
        f.MenuOK.PerformClick()
        Assert.Equal("FALSCH!", f.lblCheck.Text)
        For i As Integer = 1 To 3
            ' After a wrong check the right answers are shown gray and the others white.
            Assert.Equal(If(IsRightAnswer(i), Color.Gray, Color.White), boxes(i - 1).BackColor)
        Next
        Assert.Equal(pointsBefore + CurrentQuestion.MistakePoints, GlobalStatistik.FehlerPunkte)
        ' Training may pick the first question again. Its row then reads 1 right, 1 wrong, 2
        ' asked, ratio 50; otherwise a new row reads 0|1|1|0.
        Assert.Equal(If(second = first, "1|1|2|50", "0|1|1|0"), Stats(second))
    End Sub

    <Fact>
    Public Sub ATapTicksAnAnswerAndASecondTapClearsIt()
        UseFreshData()
        SetStartUp()
        Forms.frmFahrschule.Show()
        QuestionToGUI(1)
        Tap(Forms.frmFahrschule.txtAnswer2)
        ' TicketAnswers is indexed by answer number, with slot 0 unused, so tapping answer 2 sets
        ' index 2.
        Assert.Equal({False, False, True, False}, TicketAnswers)
        Assert.Equal(Color.Gray, Forms.frmFahrschule.txtAnswer2.BackColor)
        Tap(Forms.frmFahrschule.txtAnswer2)
        ' A second tap on the same answer clears the tick.
        Assert.Equal({False, False, False, False}, TicketAnswers)
    End Sub

    <Theory>
    <InlineData(2, "010", "RICHTIG!")>
    <InlineData(5, "101", "RICHTIG!")>
    <InlineData(5, "100", "FALSCH!")>
    Public Sub CheckAnswersDecodesTheAnswerByte(ByVal questionID As Integer, ByVal ticks As String, ByVal verdict As String)
        UseFreshData()
        SetStartUp()
        QuestionToGUI(questionID)
        For i As Integer = 1 To 3
            ' Character i-1 of the ticks string gives answer i. For example, "101" ticks answers 1
            ' and 3.
            TicketAnswers(i) = ticks(i - 1) = "1"c
        Next
        ' AnswerByte 5 is binary 101, so answers 1 and 3 are right. Ticking only answer 1 ("100")
        ' therefore fails.
        CheckAnswers()
        Assert.Equal(verdict, Forms.frmFahrschule.lblCheck.Text)
        ' Question 2's right answer is answer 2 (AnswerByte 2); question 5's are 1 and 3 (AnswerByte 5).
        Assert.Equal(If(questionID = 2, {False, False, True, False}, {False, True, False, True}), TicketAnswers)
    End Sub

    <Fact>
    Public Sub AnAnswerCountsOnlyInTheCurrentLearnersStatistics()
        UseFreshData()
        ' Erika's rows are made first, then Max's; Max is current.
        For Each learner As String In New String() {"Erika", "Max"}
            Config.CurrentUser = learner
            ' Saving the learner and starting again makes their statistics rows. The last learner
            ' in the loop stays current.
            SaveTXTConfig()
            SetStartUp()
        Next
        QuestionToGUI(1)
        ' Question 1's right answer is answer 1, as the 1|0 result below shows.
        TicketAnswers(1) = True
        CheckAnswers()

        Assert.Equal("1|0|1|100", Query("SELECT StatsRight || '|' || StatsWrong || '|' || StatsGesamt || '|' || StatsRatio FROM Stats WHERE QuestionID = 1 AND UserID = 1"))
        ' The learner with UserID 2 still has zero asked questions, so the answer was counted for
        ' UserID 1 only.
        Assert.Equal(0L, Query("SELECT SUM(StatsGesamt) FROM Stats WHERE UserID = 2"))
    End Sub

    <Fact>
    Public Sub EachQuestionShowsItsOwnRowAndPictureFromTheCurrentCatalogue()
        UseFreshData()
        SetStartUp()
        Dim f As frmFahrschule = Forms.frmFahrschule
        QuestionToGUI(2)
        ' The red value of a pixel of question 2's picture falls in a middle range, which sets it
        ' apart from the white dummy picture.
        Assert.InRange(CType(f.pcbPic.Image, Bitmap).GetPixel(5, 5).R, 180, 220)
        ' Asked again after a question with a picture, question 1 shows dummy.jpg (white).
        QuestionToGUI(1)
        ' A question without a picture shows dummy.jpg, so the previous question's picture is not
        ' left in place.
        Assert.Equal(255, CType(f.pcbPic.Image, Bitmap).GetPixel(5, 5).R)
        Config.QuestionFileName = "Extended.sdf"
        QuestionToGUI(1)
        ' Once the catalogue name is changed, the same row number is read from the other
        ' catalogue's file.
        Assert.Equal("2.1.01", CurrentQuestion.QuestionID)
        Assert.StartsWith("1. How fast may a truck", f.lblQuestion.Text)
    End Sub

End Class
