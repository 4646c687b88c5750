' Holds the program-wide state as module-level fields: the loaded questions and their statistics,
' the class and category lists, the question-pack bookkeeping, the database and configuration
' records, and the about text. Public members of a Module are shared and reachable without
' qualification, so other code fills and reads these values, and what they hold depends on the
' order in which that code runs.
Imports System.Drawing

Module PublicVars_Structures
    Public Loading As Boolean = True
    Public Version As String = "0.2A"

    ' Listen
    Public ClassList() As String
    ''' <summary>
    ''' Byte counters top out at 255, and in VB's default checked arithmetic, incrementing past that
    ''' raises an overflow error.
    ''' </summary>
    Public ClassCounter As Byte
    Public CategoryList() As String
    Public CategoryCounter As Byte
    Public CategoryPictureOnly As Boolean

    Public CurrentQuestion As MyQuestion
    ' AllQuestions wird für die Abfrage und Anzeige benötigt
    Public AllQuestions(8192) As MyQuestion
    Public CurrentQuestionDataSet As Integer

    ' Statistiken
    Public AllStatistiks(8192) As Statistik
    ''' <summary>
    ''' An upper bound of 3 gives four flags, indices 0 to 3.
    ''' </summary>
    Public TicketAnswers(3) As Boolean
    Public QuestionStatistik As Statistik
    Public GlobalStatistik As Statistik

    Public NeedQuestionPack As Boolean
    Public QuestionPackCount As Integer
    Public QuestionPackMistakePoints As Integer
    Public QuestionPackWrongQuestions As Integer
    Public QuestionPackPassedRules() As String
    ''' <summary>
    ''' An upper bound of 1024 allows 1025 pack entries, indices 0 to 1024.
    ''' </summary>
    Public QuestionPack(1024) As MyQuestionPack
    Public NeedDLTRestart As Boolean = False

    ' Config, Datanbase-Infos, Pfade und About-Text
    Public AppDir As String
    Public CurrentDatabase As MyDatabase
    Public TempDatabase As MyDatabase
    Public Config As MyConfig
    ''' <summary>
    ''' The text is built once during module initialization. Version is declared above it, so its
    ''' value is already set when it is concatenated in. Later changes to Version do not update this
    ''' text.
    ''' </summary>
    Public AboutText As String = "Belbeno's$" & vbCrLf & _
        "Driving Licence Trainer$" & vbCrLf & _
        "Version &" & Version & vbCrLf & _
        "~~~~" & vbCrLf & _
        "C:\>&dir~~~" & vbCrLf & _
        "Directory of C:\.$" & vbCrLf & _
        "." & vbTab & "<DIR>" & vbTab & "&14-04-1991$~" & vbCrLf & _
        ".." & vbTab & "<DIR>" & vbTab & "&27-07-1990$~" & vbCrLf & _
        "Doom" & vbTab & "<DIR>" & vbTab & "&10-12-1993$~" & vbCrLf & _
        "Duke3D" & vbTab & "<DIR>" & vbTab & "&29-01-1997$~" & vbCrLf & _
        "  0 File(s)" & vbTab & "0 Bytes.$~" & vbCrLf & _
        "  2 Dir(s)" & vbTab & "200,800 Bytes free.$~" & vbCrLf & _
        " " & vbCrLf & _
        "C:\>&~~a:~~" & vbCrLf & _
        " " & vbCrLf & _
        "A:\>&~~run~~~~~" & vbCrLf & _
        " " & vbCrLf & _
        "~Hello World!~~~" & vbCrLf & _
        " " & vbCrLf & _
        "~PLEASE DONATE" & vbCrLf & _
        "~PAYPAL: donate@mail.example~~~~~~~~~~" & vbCrLf

    ''' <summary>
    ''' This is a value type, so assigning an AllQuestions element to CurrentQuestion copies every
    ''' field, and edits to the copy do not reach the array. Picture is a reference, though, so both
    ''' copies still share the same Bitmap.
    ''' </summary>
    Public Structure MyQuestion
        Public ID As Integer
        Public QuestionID As String
        Public QuestionType As String
        Public Annex As String
        Public Category As String
        Public Topic As String
        Public Classes As String
        Public Question As String
        Public Answer1 As String
        Public Answer2 As String
        Public Answer3 As String
        Public MistakePoints As Integer
        Public Picture As Bitmap
        Public PictureExists As Boolean
        Public AnswerByte As Byte
    End Structure

    Public Structure Statistik
        Public Gesamt As Integer
        Public Richtig As Integer
        Public Falsch As Integer
        Public Ratio As Integer
        Public FehlerPunkte As Integer
        Public TestFehler As Integer
    End Structure

    Public Structure MyDatabase
        Public CreatorName As String
        Public CreatorAbout As String
        Public QuestionsName As String
        Public QuestionsInformation As String
    End Structure

    Public Structure MyConfig
        Public QuestionFileName As String
        Public CurrentUser As String
        Public CurrentUserID As Integer
        Public UsersScreenStartUp As Boolean
        Public MaxDataSet As Integer
        Public UserClass As String
    End Structure

    Public Structure MyQuestionPack
        Public ID As Integer
        Public QuestionID As String
        Public Picture As String
        Public UsedQuestion As Integer
    End Structure

End Module
