''' <summary>
''' Fits a label to its text, as a Compact Framework label cannot size itself.
''' </summary>
Module AutoSize

    ''' <summary>
    ''' Sets the label's height to that of its text wrapped at the label's width, so a long question
    ''' shows whole over the picture.
    ''' </summary>
    Public Sub AutoSizeLabel(ByVal lbl As Label)
        Dim g As Graphics = lbl.CreateGraphics()
        lbl.Height = CInt(Math.Ceiling(g.MeasureString(lbl.Text, lbl.Font, lbl.Width).Height))
        g.Dispose()
    End Sub

End Module
