''' <summary>
''' A multiple-choice quiz screen: while the check label is black, tapping one of three answer boxes
''' toggles its entry in TicketAnswers. The OK menu item then either checks the ticked answers or
''' advances. Advancing loads a single next question, or, when a question pack is needed, fetches
''' pack questions while CurrentQuestionDataSet is within QuestionPackCount, then reports pass or
''' fail with the wrong-question count and mistake points. Closing only hides the form and shows
''' frmMain again, and other menu items open configuration, show question details, toggle a debug
''' box or load a question by ID.
''' </summary>
Public Class frmFahrschule
    ''' <summary>
    ''' Cancelling the close keeps this form instance alive so it can be shown again; the Exit menu
    ''' item calls Close, so it also lands here and just returns to frmMain.
    ''' </summary>
    Private Sub frmFahrschule_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        frmMain.Show()
        Visible = False
        e.Cancel = True
    End Sub

    Private Sub Fahrschule_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Up Then
        End If
        If e.KeyCode = Keys.Down Then
        End If
        If e.KeyCode = Keys.Left Then
        End If
        If e.KeyCode = Keys.Right Then
        End If
        If e.KeyCode = Keys.Enter Then
        End If
    End Sub

    Private Sub pcbPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcbPic.Click
        lblQuestion.Visible = Not (lblQuestion.Visible)
    End Sub

    Private Sub MenuOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuOK.Click
        ' A black check label with text marks the current question as unchecked, and OK then
        ' checks only if at least one answer is ticked, so OK with nothing ticked does nothing.
        ' Any other label state makes OK advance instead.
        If lblCheck.ForeColor = Color.Black And lblCheck.Text <> "" Then
            'check answers and display if right or wrong
            If (TicketAnswers(1) Or TicketAnswers(2) Or TicketAnswers(3)) = True Then
                'first ok click->check answers
                'Second ok click->load next question
                CheckAnswers()
            End If
        Else
            If NeedQuestionPack = False Then
                LoadNextQuestion()
            Else
                ' The comparison is inclusive: with a pack count of 30, position 30 still fetches
                ' a question, and only a position above 30 shows the result box.
                If CurrentQuestionDataSet <= QuestionPackCount Then
                    GetValidQuestionPackQuestion()
                Else
                    ' The message shows the same two tallies whether the pack was passed or not;
                    ' only the wording and title differ.
                    If CheckQuestionPackPassed() Then
                        MsgBox("You got it!" & vbNewLine & _
                        "Wrong Questions: " & QuestionPackWrongQuestions & vbNewLine & _
                        "Mistake Points: " & QuestionPackMistakePoints & vbNewLine, _
                        MsgBoxStyle.OkOnly, "Passed!")
                    Else
                        MsgBox("Ohh dear! Try again!" & vbNewLine & _
                        "Wrong Questions: " & QuestionPackWrongQuestions & vbNewLine & _
                        "Mistake Points: " & QuestionPackMistakePoints & vbNewLine, _
                        MsgBoxStyle.OkOnly, "Not passed!")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticking works only while the question is unchecked. Focus then goes to the picture once the
    ''' tap has been handled (Mono's mouse-down would select the box again and untick it), so the
    ''' answer box never keeps focus and the next tap raises GotFocus again to untick it.
    ''' </summary>
    Private Sub txtAnswer1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnswer1.GotFocus
        If (lblCheck.ForeColor = Color.Black) Then
            TicketAnswers(1) = Not (TicketAnswers(1))
            ColorAnswerLabels()
        End If
        BeginInvoke(New MethodInvoker(AddressOf pcbPic.Focus))
    End Sub

    ''' <summary>
    ''' TicketAnswers is used at indexes 1 to 3, one per answer box, so each handler toggles its own
    ''' index in the same way.
    ''' </summary>
    Private Sub txtAnswer2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnswer2.GotFocus
        If (lblCheck.ForeColor = Color.Black) Then
            TicketAnswers(2) = Not (TicketAnswers(2))
            ColorAnswerLabels()
        End If
        BeginInvoke(New MethodInvoker(AddressOf pcbPic.Focus))
    End Sub

    Private Sub txtAnswer3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAnswer3.GotFocus
        If (lblCheck.ForeColor = Color.Black) Then
            TicketAnswers(3) = Not (TicketAnswers(3))
            ColorAnswerLabels()
        End If
        BeginInvoke(New MethodInvoker(AddressOf pcbPic.Focus))
    End Sub

    Private Sub MenuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuExit.Click
        Me.Close()
    End Sub

    Private Sub MenuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAbout.Click
        MsgBox("Fahrschul Trainer by BelbeNo" & vbNewLine & "Lern fahren :D", MsgBoxStyle.OkOnly, "About")
    End Sub

    Private Sub MenuConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuConfig.Click
        ' Show opens the configuration form modelessly, so the quiz form stays usable while it is
        ' open.
        frmConfig.Visible = True
        frmConfig.Show()
    End Sub

    Private Sub MenuQuestionInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuQuestionInfo.Click
        ' RightCode shows the raw AnswerByte value as stored, not a decoded list of correct
        ' answers.
        MsgBox("ID:" & CurrentQuestion.ID & _
    vbCrLf & "RightCode:" & CurrentQuestion.AnswerByte & _
    vbCrLf & "Punkte:" & CurrentQuestion.MistakePoints & _
    vbCrLf & "Num:" & CurrentQuestion.QuestionID & _
    vbCrLf & "Typ:" & CurrentQuestion.QuestionType & _
    vbCrLf & "Annex:" & CurrentQuestion.Annex & _
    vbCrLf & "Kat:" & CurrentQuestion.Category & _
    vbCrLf & "Thema:" & CurrentQuestion.Topic, MsgBoxStyle.OkOnly, "Question Info")
    End Sub

    Private Sub MenuDebug_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDebug.Click
        txtDebug.Visible = Not (txtDebug.Visible)
    End Sub

    Private Sub MenuLoadQuestion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuLoadQuestion.Click
        Dim EnteredID As String = ""
        ' The range in the prompt is only a hint and the default is 1; the number entered is not
        ' checked against that range here.
        EnteredID = InputBox("1 - 1467", "QuestionToGUI by ID", 1)
        ' Cancel in the input box returns an empty string, which skips loading, as does any text
        ' that is not a number.
        If IsNumeric(EnteredID) Then
            ' IsNumeric also accepts decimals, and CInt then rounds half to even, so "2.5" loads
            ' question 2 and "3.5" loads question 4.
            QuestionToGUI(CInt(EnteredID))
        End If
    End Sub

    Private Sub txtDebug_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDebug.TextChanged

    End Sub
End Class
