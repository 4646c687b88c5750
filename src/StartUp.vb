' Sets the program directory, seeds the VB random generator and shows the main form. It then runs
' the splash-screen startup, which loads the config and user names, and picks the form that runs
' the message loop. SetStartUp holds Loading true while it works; with ConfigReload true it skips
' all loading.
Imports System.IO
Imports System.Data.SqlServerCe

Module StartUp


    Public Sub Main(ByVal sArgs() As String)

        ' remember all paths and stuff
        AppDir = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)

        Randomize()

        frmMain.Show()

        ' Including config
        SetStartUp()

        ' start appplication right
        If Config.UsersScreenStartUp = True Then
            ' This is read only after SetStartUp has called LoadConfig.
            Application.Run(frmUsers)
        Else
            Application.Run(frmMain)
        End If


    End Sub

    Public Sub SetStartUp(Optional ByVal ConfigReload As Boolean = False)

        Loading = True

        If ConfigReload = False Then

            frmFahrschule.Visible = False
            frmSplash.Show()
            frmSplash.lblSplash.Text = "Loading..."
            ' DoEvents lets the splash screen paint its new text before the blocking load starts.
            Application.DoEvents()

            ' The maximum of 2 matches the two load steps below, each of which adds 1.
            frmSplash.pgbAll.Maximum = 2
            frmSplash.pgbAll.Value = 0
            frmSplash.pgbPart.Value = 0

            ' And loading the config
            frmSplash.lblSplash.Text = "Loading Config..."
            Application.DoEvents()
            LoadConfig()
            frmSplash.pgbAll.Value += 1

            ' und jetzt die Namen von den Usern laden
            frmSplash.lblSplash.Text = "Loading Usernames..."
            Application.DoEvents()
            LoadUserNames()
            frmSplash.pgbAll.Value += 1

            frmSplash.Visible = False
        End If

        Loading = False
    End Sub

    Public Sub LoadUserNames()

        ' Lads the Usernames at start up
        On Error Resume Next

        frmUsers.lstUsers.Items.Add("Loading...")
        Application.DoEvents()

        frmUsers.lstUsers.Items.Clear()

        Dim SqlCecn As SqlCeConnection = Nothing
        Dim RecSet As SqlCeDataReader
        Dim SqlCeCmd As SqlCeCommand

        ' database info
        Dim StatsDB As String

        Dim cmd As String


        StatsDB = AppDir & "\Stats.sdf"
        SqlCecn = New SqlCeConnection("Data Source=" & StatsDB & ";")

        ' open db connection
        SqlCecn.Open()

        cmd = "SELECT Username FROM Users"
        SqlCeCmd = New SqlCeCommand(cmd, SqlCecn)
        RecSet = SqlCeCmd.ExecuteReader

        While RecSet.Read

            frmUsers.lstUsers.Items.Add(RecSet.Item("Username").ToString())
        End While

        ' der alte Push & Pull
        frmUsers.lstUsers.SelectedItem = Config.CurrentUser

        ' If the configured user is not in the list, SelectedItem stays Nothing, which compares
        ' equal to "", so the first entry is selected instead.
        If frmUsers.lstUsers.SelectedItem = "" Then
            frmUsers.lstUsers.SelectedIndex = 0
        End If


        ' beim Main Anzeigen
        frmMain.btnUser.Text = "User - " & Config.CurrentUser

        ' schliessen vom Stats DB
        SqlCecn.Close()

    End Sub

End Module
