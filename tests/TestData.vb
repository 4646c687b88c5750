Imports System.Data.SqlServerCe
Imports System.IO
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
        Dim shipped As String = AppDomain.CurrentDomain.BaseDirectory.Replace(Path.Combine("tests", "bin"), Path.Combine("src", "bin"))
        AppDir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(AppDir, "Catalogs"))
        For Each name As String In New String() {"config.cfg", "dummy.jpg", "Stats.sdf", Path.Combine("Catalogs", "Basic.sdf"), Path.Combine("Catalogs", "Extended.sdf")}
            File.Copy(Path.Combine(shipped, name), Path.Combine(AppDir, name))
        Next
    End Sub

    ''' <summary>
    ''' The first value that a query on Stats.sdf returns.
    ''' </summary>
    Public Function Query(ByVal sql As String) As Object
        Dim cn As New SqlCeConnection("Data Source=" & AppDir & "\Stats.sdf;")
        cn.Open()
        Query = New SqlCeCommand(sql, cn).ExecuteScalar()
        cn.Close()
    End Function

End Module
