''' <summary>
''' Checks that EndCredit reads each event of a sample day sheet into ECI_Def and ECI_Data, that a
''' value it cannot parse fails the whole import with one message box, and that MiveTiaMessage
''' writes timed log lines and moves old logs into month folders. The xUnit collection "Program
''' folder" makes these tests run one at a time with the other tests of that collection, as they use
''' files under the program's folder such as the logs folder.
''' </summary>
<Collection("Program folder")>
Public Class EndCreditTests

    ''' <summary>
    ''' Builds the EndCredit inside a MessageBoxes scope and copies out the titles gathered there
    ''' after the constructor returns, so a test can check which message boxes the import showed;
    ''' the ListBox given to MiveTiaMessage is only a target for its messages.
    ''' </summary>
    Private Shared Function Read(ByVal sFile As String, ByRef bDone As Boolean, ByVal titles As List(Of String)) As EndCredit
        Using boxes As New MessageBoxes
            Read = New EndCredit(sFile, bDone, New MiveTiaMessage(New ListBox, False, False, False))
            titles.AddRange(boxes.Titles)
        End Using
    End Function

    <Fact>
    Public Sub TheSampleDaySheetGivesEachEvent()
        Dim bDone As Boolean
        Dim titles As New List(Of String)

        Dim ec As EndCredit = Read(ProgramFolder.Sample("Samples/DaySheet.xls"), bDone, titles)

        Assert.True(bDone)
        Assert.Equal(4, ec.Count)
        ' Index 3 is the fourth row of the EndCredits range, since the constructor stores range
        ' row n at index n - 1.
        Dim uECI As ECI_Def = ec.ECI(3)
        Assert.Equal(("Saturday Film", 2, 4, 6, 1, True, False, 15, 5), (uECI.Name, uECI.TypeID, uECI.OrderID, uECI.AFD, uECI.CreditStyleID, _
                                                                        uECI.PubAnno, uECI.NextTimeCaption, uECI.ECADuration, uECI.PubAnnoDuration))
        Dim uData As ECI_Data = ec.ECIData(3)
        Assert.Equal(("Tonight's film", "film.png", False, True, False, "", ">", "The Big Premiere", "21:00", "Brought to you by our sponsor"), _
                     (uData.Heading, uData.SlotFileName, uData.EnableLater, uData.EnableNext, uData.EnableThen, uData.EnableLaterChar, _
                      uData.EnableNextChar, uData.ProgrammeNext, uData.TimeNext, uData.MessageNext))
        Assert.Equal(("Bedtime Songs", "18:00", "Sleep well", "Cartoons"), (ec.ECIData(2).ProgrammeThen, ec.ECIData(2).TimeThen, _
                                                                          ec.ECIData(2).MessageThen, ec.ECIData(2).ProgrammeLater))
        ' No titles means the import showed no error box.
        Assert.Empty(titles)
    End Sub

    <Fact>
    Public Sub ACellThatCannotBeReadFailsTheDaySheet()
        Dim badRow As Object() = TestWorkbook.DayRow("Bad", 1, 2, False, 10, 0)
        ' The text "one" cannot be parsed where a value is parsed, so the constructor's Catch runs
        ' while on row 2, after the good first row, and no later cell is read.
        badRow(1) = "one"
        Dim sFile As String = New TestWorkbook().AddSheet("Day Sheet", "EndCredits", TestWorkbook.DayRow("Good", 1, 2, False, 10, 0), badRow).Save()
        ' Starts True so that the assertion proves the constructor set it to False.
        Dim bDone As Boolean = True
        Dim titles As New List(Of String)

        Read(sFile, bDone, titles)

        Assert.False(bDone)
        Assert.Equal({"Problem with Spreadsheet Import"}, titles)
    End Sub

    <Fact>
    Public Sub MessagesAreLoggedWithTheirTimeAndOldLogsAreArchived()
        Dim sLogs As String = Application.StartupPath & "/logs/"
        Directory.CreateDirectory(sLogs)
        Dim sOld As String = sLogs & "Log-01-01-2020.txt"
        File.WriteAllText(sOld, "old")
        ' The old log is dated ten days back; the test expects it to be moved into a folder named
        ' after the month and year of that date, formatted as MMMM yyyy.
        Dim dOld As Date = Now.AddDays(-10)
        File.SetLastWriteTime(sOld, dOld)
        Dim lst As New ListBox

        Dim mMessage As New MiveTiaMessage(lst, True, True, True)
        mMessage.Message("Hello log")

        Assert.True(File.Exists(sLogs & dOld.ToString("MMMM yyyy") & "/Log-01-01-2020.txt"))
        Assert.False(File.Exists(sOld))
        ' Today's log is named Log-dd-MM-yyyy.txt, and its last line must be the time as hh:mm:ss,
        ' a colon and a space, then the message.
        Dim sLast As String = File.ReadAllLines(sLogs & "Log" & Now.ToString("-dd-MM-yyyy") & ".txt").Last()
        Assert.Matches("^\d\d:\d\d:\d\d: Hello log$", sLast)
        Assert.Contains("Moved: Log-01-01-2020.txt", CStr(lst.Items(0)))
    End Sub
End Class
