''' <summary>
''' On resize, stacks the two progress bars and the label upward from the bottom edge with 3-pixel
''' margins and centres the picture at the top.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        pgbPart.Top = Me.Height - pgbPart.Height - 3
        pgbPart.Left = 3
        pgbPart.Width = Me.Width - 6
        pgbAll.Top = Me.Height - pgbPart.Height - pgbAll.Height - 6
        pgbAll.Left = 3
        pgbAll.Width = Me.Width - 6
        lblSplash.Top = Me.Height - pgbPart.Height - pgbAll.Height - lblSplash.Height - 9
        lblSplash.Left = 3
        lblSplash.Width = Me.Width - 6
        pctSplash.Top = 3
        ' For example, a width of 400 with a 100-wide picture gives Left 150.
        pctSplash.Left = CInt(Me.Width / 2 - pctSplash.Width / 2)
    End Sub

End Class
