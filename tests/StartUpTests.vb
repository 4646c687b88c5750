Imports System.Data.SqlServerCe
Imports Xunit

Public Class StartUpTests

    <Fact>
    Public Sub StartLoadsTheLearnerAndCreatesZeroedStatisticsOnce()
        UseFreshData()
        ' The start reads the learner from config.cfg, then loads that learner's class and
        ' catalogue.
        SetStartUp()

        Assert.Equal("Max", Config.CurrentUser)
        Assert.Equal("B", Config.UserClass)
        Assert.Equal("Basic.sdf", Config.QuestionFileName)
        Assert.Equal("User - Max", Forms.frmMain.btnUser.Text)
        ' Count and sum are joined into one scalar: 7 rows whose counters all sum to 0.
        Assert.Equal("7|0", Query("SELECT COUNT(*) || '|' || SUM(StatsGesamt + StatsRight + StatsWrong) FROM Stats WHERE UserID = 1 AND QuestionFile = 'Basic.sdf'"))
        Assert.Equal(New Object() {"Max", "Erika"}, Forms.frmUsers.lstUsers.Items.Cast(Of Object)().ToArray())
        Assert.Equal("Max", Forms.frmUsers.lstUsers.SelectedItem)
        Assert.Equal(New Object() {"A", "B"}, Forms.frmConfig.cmbUserClass.Items.Cast(Of Object)().ToArray())
        ' The catalogue list is sorted before comparing, so the test does not depend on the order
        ' in which the program fills it.
        Assert.Equal(New Object() {"Basic.sdf", "Extended.sdf"}, Forms.frmConfig.cmbUserDatabase.Items.Cast(Of Object)().OrderBy(Function(x) x).ToArray())

        ' A second start finds the learner's rows and adds none.
        SetStartUp()
        ' The count stays 7, so a start adds rows only when the learner has none.
        Assert.Equal(7L, Query("SELECT COUNT(*) FROM Stats"))
    End Sub

    <Fact>
    Public Sub StartWithACatalogueWithoutQuestionsCreatesNoStatistics()
        UseFreshData()
        ' The "\" in the path is mapped to the host's separator by the SqlCeConnection class.
        Dim cn As New SqlCeConnection("Data Source=" & AppDir & "\Catalogs\Basic.sdf;")
        cn.Open()
        Call New SqlCeCommand("DELETE FROM Questions", cn).ExecuteNonQuery()
        cn.Close()
        SetStartUp()

        ' With the Questions table empty, MaxDataSet is 0 and no statistics rows are made, but the
        ' learner still loads.
        Assert.Equal(0, Config.MaxDataSet)
        Assert.Equal(0L, Query("SELECT COUNT(*) FROM Stats"))
        Assert.Equal("User - Max", Forms.frmMain.btnUser.Text)
    End Sub

End Class
