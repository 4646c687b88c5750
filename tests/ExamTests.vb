Imports Xunit

Public Class ExamTests

    <Fact>
    Public Sub MakeATestAsksEachSlotsQuestionOnceAndCountsTheWrongAnswers()
        UseFreshData()
        ' Erika's class A has exactly two questions for the two "1.2.%" slots.
        Config.CurrentUser = "Erika"
        SaveTXTConfig()
        SetStartUp()
        Forms.frmMain.Show()
        Forms.frmMain.btnPrüfung.PerformClick()
        Dim f As frmFahrschule = Forms.frmFahrschule
        Dim asked As New List(Of Integer)
        Dim points As Integer = 0
        For slot As Integer = 1 To QuestionPackCount
            ' For each slot after the first, this OK moves on from the question the previous pass
            ' checked, so each pass sees exactly one new question.
            If slot > 1 Then f.MenuOK.PerformClick()
            Assert.Contains("A", CurrentQuestion.Classes)
            ' A slot's QuestionID is a pattern ending in "%", such as "1.2.%", so without the "%"
            ' it must be a prefix of the asked question's ID.
            Assert.StartsWith(QuestionPack(slot).QuestionID.TrimEnd("%"c), CurrentQuestion.QuestionID)
            ' An empty Picture puts no condition on the slot; otherwise "yes" requires a picture
            ' and any other value requires none.
            If QuestionPack(slot).Picture <> "" Then
                Assert.Equal(QuestionPack(slot).Picture = "yes", CurrentQuestion.PictureExists)
            End If
            Assert.DoesNotContain(CurrentQuestion.ID, asked)
            asked.Add(CurrentQuestion.ID)
            TapAWrongAnswer()
            f.MenuOK.PerformClick()
            ' The points are read after the checking OK, while CurrentQuestion is still the
            ' question just answered.
            points += CurrentQuestion.MistakePoints
        Next
        Assert.Equal(4, asked.Count)
        ' Every answer was wrong, so all four asked questions must count as wrong.
        Assert.Equal(4, QuestionPackWrongQuestions)
        Assert.Equal(points, QuestionPackMistakePoints)
    End Sub

    ''' <summary>
    ''' The Basic catalogue's PassedRule is "1-5;2-10".
    ''' </summary>
    <Theory>
    <InlineData(0, 0, True)>
    <InlineData(2, 10, True)>
    <InlineData(1, 6, False)>
    <InlineData(3, 3, False)>
    Public Sub TheVerdictFollowsTheRuleForTheCountOfWrongAnswers(ByVal wrong As Integer, ByVal points As Integer, ByVal passed As Boolean)
        UseFreshData()
        SetStartUp()
        ' Setting the counters directly skips taking an exam. Under the rule "1-5;2-10", one wrong
        ' answer allows up to 5 points and two allow up to 10. So 1 wrong with 6 points fails and
        ' 2 wrong with 10 points passes. Three wrong answers, which the rule does not list, fail
        ' even with 3 points.
        QuestionPackWrongQuestions = wrong
        QuestionPackMistakePoints = points
        Assert.Equal(passed, CheckQuestionPackPassed())
    End Sub

End Class
