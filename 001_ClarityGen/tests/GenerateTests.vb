''' <summary>
''' Drives frmMain from end to end: each test writes settings that point at a fresh jobs folder,
''' makes or names a day sheet, clicks the Generate menu item and then checks the job file, the
''' message list and the titles of the message boxes shown. The tests cover the pages made for each
''' event plus a final page, job numbering past an existing file, and failures at connection,
''' template load and day sheet lookup, each of which leaves the jobs folder empty.
''' </summary>
<Collection("Program folder")>
Public Class GenerateTests

    ''' <summary>Picks the day sheet and clicks Generate > Clarity Job, as a user does.</summary>
    Private Shared Function Generate(ByVal sDaySheet As String) As frmMain
        ' Setting lblFileName.Text is how the chosen day sheet reaches the click handler;
        ' PerformClick raises the Click event synchronously, so the form's list and any files are
        ' final when this returns.
        Dim frm As New frmMain
        frm.lblFileName.Text = sDaySheet
        frm.MenuItem5.PerformClick()
        Return frm
    End Function

    Private Shared Function TwoEventDaySheet() As String
        ' Saves a new workbook with two events, News and Film, in the EndCredits range of a sheet
        ' named Day Sheet, and returns its path.
        Return New TestWorkbook().AddSheet("Day Sheet", "EndCredits", _
            TestWorkbook.DayRow("News", 1, 2, False, 12, 0), TestWorkbook.DayRow("Film", 2, 6, True, 15, 5)).Save()
    End Function

    ''' <summary>The list's messages without the time in front of each.</summary>
    Private Shared Function Messages(ByVal frm As frmMain) As List(Of String)
        ' Cuts each message after its first ": ", for example "12:00:01: Job created" becomes "Job
        ' created", since the colons inside the time have no space after them.
        Return frm.lstMessage.Items.Cast(Of String)().Select(Function(s) s.Substring(s.IndexOf(": ") + 2)).ToList()
    End Function

    Private Shared Function Page(ByVal job As XDocument, ByVal iNumber As Integer) As XElement
        ' Single fails the test when no page or more than one page carries that Number, so each
        ' lookup also checks that page numbers are unique.
        Return job.Root.Elements("Page").Single(Function(p) CInt(p.Attribute("Number")) = iNumber)
    End Function

    <Fact>
    Public Sub GenerateMakesTheNextJobFileWithEachEventsPagesAndAFinalPage()
        Dim sJobs As String = ProgramFolder.NewFolder()
        ProgramFolder.WriteSettings(sJobs)

        Using boxes As New MessageBoxes
            Dim frm As frmMain = Generate(TwoEventDaySheet())

            Assert.Empty(boxes.Titles)
            ' The first job of the day is numbered _01; its name is Job, today's date as yyyyMMdd,
            ' then the number.
            Dim sJob As String = Path.Combine(sJobs, "Job" & Now.ToString("yyyyMMdd") & "_01.ppj")
            Dim job As XDocument = XDocument.Load(sJob)
            ' Event 0 matches the sample's first row (pages 11 and 30), event 1 its PubAnno row
            ' (20 and 40); each starts at 100 + index x 10, and the final page follows the last.
            Dim expected As String() = {"100 Next and Later 16:9|News 16:9 (1)|cxCycles|12:00", "101 Wait slate|News 16:9 (2)|cxTime|00:00", _
                "110 Film promo|Film 16:9 (1)|cxCycles|15:00", "111 Publicity announcement|Film 16:9 (2)|cxCycles|05:00", _
                "112 Publicity announcement|Final Page 16:9|cxTime|00:00"}
            Dim template As XDocument = XDocument.Load(ProgramFolder.Sample("Jobs/Template.ppj"))
            For Each sPage As String In expected
                ' Each expected entry is "number description|Name|Wait|Delay"; the number picks
                ' the page and only the part after the first bar is compared.
                Dim iNumber As Integer = CInt(sPage.Split(" "c)(0))
                Dim created As XElement = Page(job, iNumber)
                Assert.Equal(sPage.Substring(sPage.IndexOf("|") + 1), created.Attribute("Name").Value & "|" & created.Attribute("Wait").Value & "|" & created.Attribute("Delay").Value)
                Assert.Contains("Created Page: " & iNumber & " - " & created.Attribute("Name").Value, Messages(frm))
            Next
            ' The first Field of page 100 carries the first event's heading text.
            Assert.Equal("Heading News", Page(job, 100).Elements("Field").First().Value)
            Assert.Equal("Next message", Page(job, 111).Elements("Field").ElementAt(1).Value)
            ' The job keeps every page of the template job and adds exactly the five created ones.
            Assert.Equal(template.Root.Elements("Page").Count() + expected.Length, job.Root.Elements("Page").Count())
        End Using
    End Sub

    <Fact>
    Public Sub GenerateTakesTheNextNumberWhenAJobFileOfThatNumberExists()
        Dim sJobs As String = ProgramFolder.NewFolder()
        ProgramFolder.WriteSettings(sJobs)
        Dim sFirst As String = Path.Combine(sJobs, "Job" & Now.ToString("yyyyMMdd") & "_01.ppj")
        File.WriteAllText(sFirst, "earlier job")

        Using boxes As New MessageBoxes
            Generate(TwoEventDaySheet())
        End Using

        ' The existing _01 file is left as it was, and the new job goes to _02.
        Assert.Equal("earlier job", File.ReadAllText(sFirst))
        Assert.True(File.Exists(Path.Combine(sJobs, "Job" & Now.ToString("yyyyMMdd") & "_02.ppj")))
    End Sub

    <Fact>
    Public Sub AFailedConnectionMakesNoJobFile()
        Dim sJobs As String = ProgramFolder.NewFolder()
        ' Port 0 makes the connection fail, and the test then expects one "Problem connecting to
        ' Clarity" box and no file in the jobs folder.
        ProgramFolder.WriteSettings(sJobs, iPortNo:=0)

        Using boxes As New MessageBoxes
            Generate(TwoEventDaySheet())
            Assert.Equal({"Problem connecting to Clarity"}, boxes.Titles)
        End Using

        Assert.Empty(Directory.GetFiles(sJobs))
    End Sub

    <Fact>
    Public Sub ATemplateJobThatCannotBeLoadedMakesNoPagesAndIsNotReportedAsCreated()
        Dim sJobs As String = ProgramFolder.NewFolder()
        ' Points the template at a file that does not exist; after the load failure no "Created
        ' Page" or "Job created" message may appear.
        ProgramFolder.WriteSettings(sJobs, sTemplateFile:=Path.Combine(sJobs, "missing.ppj"))

        Using boxes As New MessageBoxes
            Dim frm As frmMain = Generate(TwoEventDaySheet())
            Dim sMessages As List(Of String) = Messages(frm)
            Assert.Contains("Could not load template file", sMessages)
            Assert.DoesNotContain(sMessages, Function(s) s.StartsWith("Created Page") OrElse s = "Job created")
        End Using

        Assert.Empty(Directory.GetFiles(sJobs))
    End Sub

    <Fact>
    Public Sub AMissingDaySheetIsReportedAndNothingIsMade()
        Dim sJobs As String = ProgramFolder.NewFolder()
        ProgramFolder.WriteSettings(sJobs)

        Using boxes As New MessageBoxes
            Dim frm As frmMain = Generate(Path.Combine(sJobs, "missing.xls"))
            Assert.Equal({"File does not exist"}, boxes.Titles)
            ' An empty list shows that the day sheet is checked before anything is logged.
            Assert.Empty(frm.lstMessage.Items)
        End Using

        Assert.Empty(Directory.GetFiles(sJobs))
    End Sub
End Class
