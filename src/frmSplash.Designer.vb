<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSplash
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents pctSplash As System.Windows.Forms.PictureBox
    Friend WithEvents pgbPart As System.Windows.Forms.ProgressBar
    Friend WithEvents pgbAll As System.Windows.Forms.ProgressBar
    Friend WithEvents lblSplash As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.pctSplash = New System.Windows.Forms.PictureBox
        Me.pgbPart = New System.Windows.Forms.ProgressBar
        Me.pgbAll = New System.Windows.Forms.ProgressBar
        Me.lblSplash = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pctSplash
        '
        Me.pctSplash.Image = CType(resources.GetObject("pctSplash.Image"), System.Drawing.Image)
        Me.pctSplash.Location = New System.Drawing.Point(0, 0)
        Me.pctSplash.Name = "pctSplash"
        Me.pctSplash.Size = New System.Drawing.Size(240, 155)
        '
        'pgbPart
        '
        Me.pgbPart.Location = New System.Drawing.Point(3, 271)
        Me.pgbPart.Name = "pgbPart"
        Me.pgbPart.Size = New System.Drawing.Size(234, 20)
        '
        'pgbAll
        '
        Me.pgbAll.Location = New System.Drawing.Point(3, 297)
        Me.pgbAll.Maximum = 4
        Me.pgbAll.Name = "pgbAll"
        Me.pgbAll.Size = New System.Drawing.Size(234, 20)
        '
        'lblSplash
        '
        Me.lblSplash.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblSplash.Location = New System.Drawing.Point(3, 256)
        Me.lblSplash.Name = "lblSplash"
        Me.lblSplash.Size = New System.Drawing.Size(233, 12)
        Me.lblSplash.Text = "Loading..."
        Me.lblSplash.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.lblSplash)
        Me.Controls.Add(Me.pgbAll)
        Me.Controls.Add(Me.pgbPart)
        Me.Controls.Add(Me.pctSplash)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmSplash"
        Me.Text = "frmSplash"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
