''' <summary>
''' Animates the shared AboutText in lblAbout as if it were being typed, one more character per
''' tmrDirectX tick, with an underscore as cursor. Markers in the text steer the animation. An
''' ampersand moves the cursor back to its spot, a dollar sign shows the text up to it without a
''' cursor, and a tilde pauses. Each marker is stripped from AboutText itself when it fires, and
''' closing the form rewinds the position and stops the timer.
''' </summary>
Public Class frmAbout

    Dim CurrentAboutText As String
    ''' <summary>
    ''' This is a 1-based character index into AboutText, as InStr and Mid expect. It wraps back to
    ''' 1 once it reaches the length of the text.
    ''' </summary>
    Dim CurrentAboutPosition As Integer = 1

    Private Sub tmrDirectX_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDirectX.Tick
        Dim NewLineInt, CursorInt, WaitInt, DeleteInt As Integer

        NewLineInt = InStr(CurrentAboutPosition, AboutText, vbNewLine) 'Hole den NextCursor in der LetterText
        CursorInt = InStr(CurrentAboutPosition, AboutText, "&") 'Hole den NextCursor in der LetterText
        DeleteInt = InStr(CurrentAboutPosition, AboutText, "$") 'Hole den NextCursor in der LetterText
        WaitInt = InStr(CurrentAboutPosition, AboutText, "~") 'Hole den NextCursor in der LetterText

        ' Plain typing runs when no ampersand or dollar sign lies before the next line break and
        ' no tilde lies within the next character. For example, at position 3 the label shows the
        ' first four characters plus an underscore, and the position becomes 4.
        If (CursorInt = 0 Or CursorInt > NewLineInt) And (DeleteInt = 0 Or DeleteInt > NewLineInt) And (WaitInt = 0 Or WaitInt > CurrentAboutPosition + 1) Then
            lblAbout.Text = Mid(AboutText, 1, CurrentAboutPosition + 1) & "_"
            'Set CurrentAboutPosition
            CurrentAboutPosition += 1

        ElseIf CursorInt < NewLineInt And CursorInt <> 0 Then
            AboutText = Replace(AboutText, "&", "", 1, 1)
            lblAbout.Text = Mid(AboutText, 1, CursorInt - 1) & "_"
            'Set CurrentAboutPosition
            CurrentAboutPosition = CursorInt - 1


        ElseIf DeleteInt < NewLineInt And DeleteInt <> 0 Then
            AboutText = Replace(AboutText, "$", "", 1, 1)
            lblAbout.Text = Mid(AboutText, 1, DeleteInt - 1)
            'Set CurrentAboutPosition
            CurrentAboutPosition = DeleteInt - 1

        ElseIf WaitInt <> 0 And WaitInt <= CurrentAboutPosition + 1 Then
            AboutText = Replace(AboutText, "~", "", 1, 1)
            'Set CurrentAboutPosition
            CurrentAboutPosition = WaitInt - 1
            ' Sleep halts the thread running this handler for 500 ms, which gives the pause before
            ' typing goes on.
            Threading.Thread.Sleep(500)

        End If
        If CurrentAboutPosition >= Len(AboutText) Then CurrentAboutPosition = 1
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Close Window
        frmMain.Show()
        Me.Hide()
        CurrentAboutPosition = 1
        tmrDirectX.Enabled = False
    End Sub

    Private Sub lblAbout_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAbout.GotFocus
        btnCatch.Focus()
    End Sub
    Private Sub btnClose_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.GotFocus

    End Sub

    Private Sub lblAbout_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAbout.TextChanged

    End Sub
End Class
