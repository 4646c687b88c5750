Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection
Imports Xunit

' The program's forms and modules share state, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives a test a fresh copy of the data the program ships, as the program's AppDir.
''' </summary>
Friend Module TestData

    Public ReadOnly Property Forms() As Global.Fahrschule_WM6.My.MyProject.MyForms
        Get
            Return Global.Fahrschule_WM6.My.MyProject.Forms
        End Get
    End Property

    Public Sub UseFreshData()
        Dim shipped As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src", "Data"))
        AppDir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(AppDir, "Catalogs"))
        File.Copy(Path.Combine(shipped, "config.cfg"), Path.Combine(AppDir, "config.cfg"))
        File.Copy(Path.Combine(shipped, "dummy.jpg"), Path.Combine(AppDir, "dummy.jpg"))
        ' Each .sdf is made from its SQL by sqlite3, as the build makes it.
        For Each name As String In New String() {"Stats", Path.Combine("Catalogs", "Basic"), Path.Combine("Catalogs", "Extended")}
            Dim sqlite As New ProcessStartInfo("sqlite3", "-bail """ & Path.Combine(AppDir, name & ".sdf") & """ "".read " & name & ".sql""")
            sqlite.WorkingDirectory = shipped
            sqlite.UseShellExecute = False
            Process.Start(sqlite).WaitForExit()
        Next
    End Sub

    ''' <summary>
    ''' The first value that a query on Stats.sdf returns; values go in as @p0, @p1, ...
    ''' </summary>
    Public Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Dim cn As New SqlCeConnection("Data Source=" & AppDir & "\Stats.sdf;")
        cn.Open()
        Dim cmd As New SqlCeCommand(sql, cn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Query = cmd.ExecuteScalar()
        cn.Close()
    End Function

    ''' <summary>
    ''' A tap on a control, through its own mouse-down and mouse-up handling.
    ''' </summary>
    Public Sub Tap(ByVal c As Control)
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each msg As Integer In New Integer() {&H201, &H202}
            wndProc.Invoke(c, New Object() {Message.Create(c.Handle, msg, New IntPtr(1), New IntPtr(&H50005))})
        Next
        Application.DoEvents()
    End Sub

    Public Function IsRightAnswer(ByVal answer As Integer) As Boolean
        Return ((CurrentQuestion.AnswerByte >> (answer - 1)) And 1) = 1
    End Function

    Public Sub TapAWrongAnswer()
        Dim f As frmFahrschule = Forms.frmFahrschule
        Tap(If(IsRightAnswer(1), If(IsRightAnswer(2), f.txtAnswer3, f.txtAnswer2), f.txtAnswer1))
    End Sub

End Module
