''' <summary>
''' Main menu whose buttons open the other forms, while the exam and training buttons also set the
''' shared question state before asking for the first question. The exam path turns NeedQuestionPack
''' on and resets the data set index and both pack counters, while training turns it off.
''' </summary>
Public Class frmMain

    Private Sub btnPrüfung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrüfung.Click

        'Start Variables
        frmFahrschule.Show()
        frmFahrschule.pcbPic.Focus()

        'Set Test Variables
        NeedQuestionPack = True
        CurrentQuestionDataSet = 1
        QuestionPackWrongQuestions = 0
        QuestionPackMistakePoints = 0

        ' Called only after the counters are reset, so the fetch starts from the reset values.
        GetValidQuestionPackQuestion()
    End Sub

    Private Sub btnUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUser.Click
        frmUsers.Show()
    End Sub

    Private Sub btnTraining_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTraining.Click
        frmFahrschule.Show()
        frmFahrschule.pcbPic.Focus()
        NeedQuestionPack = False
        LoadNextQuestion()
    End Sub

    Private Sub btnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfig.Click
        LoadSQLQuestionPackConfig()
        frmConfig.Show()
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        frmAbout.Show()
        frmAbout.tmrDirectX.Enabled = True
    End Sub

End Class
