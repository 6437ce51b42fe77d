''' <summary>
''' Loads .xls template workbooks into TemplateData, either the shipped sample or small books built
''' with TestWorkbook. It checks the version check, the template.xml written on load, page choice by
''' GetPages and field mapping by Fields. Load wraps each construction in MessageBoxes, so any box
''' the loader shows is closed and its title kept. Sample also asserts that the shipped workbook is
''' valid. Eci builds the event definition that GetPages matches rows against, always with durations
''' 7 and 125.
''' </summary>
<Collection("Program folder")>
Public Class TemplateDataTests

    ''' <summary>
    ''' The constructor reports validity through bValid; titles, when passed, collects the box
    ''' titles for the refusal test.
    ''' </summary>
    Private Shared Function Load(ByVal sFile As String, ByRef bValid As Boolean, Optional ByVal titles As List(Of String) = Nothing) As TemplateData
        Using boxes As New MessageBoxes
            ' Assigning to the function name sets the result while the Using block still disposes
            ' the box closer.
            Load = New TemplateData(sFile, bValid, New MiveTiaMessage(New ListBox, False, False, False))
            titles?.AddRange(boxes.Titles)
        End Using
    End Function

    Private Shared Function Sample() As TemplateData
        Dim bValid As Boolean
        Dim tTemplates As TemplateData = Load(ProgramFolder.Sample("Samples/TemplateSettings.xls"), bValid)
        Assert.True(bValid)
        Return tTemplates
    End Function

    Private Shared Function Eci(ByVal iTypeID As Integer, ByVal iOrderID As Integer, ByVal iAFD As Integer, ByVal iCreditStyleID As Integer, _
                                ByVal bPubAnno As Boolean, ByVal bNextTimeCaption As Boolean) As ECI_Def
        ' These fixed durations show up in Dur as "07:00" and "125:00", the number padded to two
        ' digits followed by ":00".
        Return New ECI_Def With {.TypeID = iTypeID, .OrderID = iOrderID, .AFD = iAFD, .CreditStyleID = iCreditStyleID, _
                                 .PubAnno = bPubAnno, .NextTimeCaption = bNextTimeCaption, .ECADuration = 7, .PubAnnoDuration = 125}
    End Function

    <Fact>
    Public Sub TheSampleWorkbookLoadsAndIsWrittenToTemplateXml()
        ' Deleting first proves the file checked below comes from this load and not an earlier
        ' test.
        File.Delete(Application.StartupPath & "/template.xml")

        Sample()

        Dim xml As XDocument = XDocument.Load(Application.StartupPath & "/template.xml")
        Assert.Equal(5, xml.Root.Elements("Template").Count())
        Assert.Equal(5, xml.Root.Elements("Field_x0020_Details").Count())
    End Sub

    <Fact>
    Public Sub GetPagesTakesTheFirstMatchingRowWithItsWaitsAndDurations()
        Dim tTemplates As TemplateData = Sample()

        ' Rows 1 to 3 of the sample all match; row 1 comes first: ECA, then a Wait page.
        Dim pFirst As Pages = tTemplates.GetPages(Eci(1, 1, 2, 4, False, True))
        ' Page 11 is the ECA page and page 30 the Wait page; the wait slot's Dur is "00:00" rather
        ' than a duration.
        Assert.Equal({2, 11, 30}, {pFirst.Count, pFirst.Page(0), pFirst.Page(1)})
        Assert.Equal({False, True}, {pFirst.Wait(0), pFirst.Wait(1)})
        Assert.Equal({"07:00", "00:00"}, {pFirst.Dur(0), pFirst.Dur(1)})

        ' The PubAnno row: ECA then PUB; its unused "0" slots give 00:00 without a wait.
        Dim pPub As Pages = tTemplates.GetPages(Eci(2, 9, 6, 4, True, False))
        Assert.Equal({2, 20, 40}, {pPub.Count, pPub.Page(0), pPub.Page(1)})
        ' Dur(2) is read though Count is 2, so Dur and Wait answer for slots past Count.
        Assert.Equal({"07:00", "125:00", "00:00"}, {pPub.Dur(0), pPub.Dur(1), pPub.Dur(2)})
        Assert.False(pPub.Wait(2))
    End Sub

    <Fact>
    Public Sub GetPagesWildcardsMatchAnyValueButTypeIDMustMatch()
        Dim tTemplates As TemplateData = Sample()

        ' Only the all-N/A row of TypeID 1 is left for AFD 5 and order 8.
        Dim pAny As Pages = tTemplates.GetPages(Eci(1, 8, 5, 3, True, False))
        Assert.Equal({1, 10}, {pAny.Count, pAny.Page(0)})
        ' TypeID 3 matches no row, so Pages comes back with Count 0 rather than falling to a
        ' wildcard row.
        Assert.Equal(0, tTemplates.GetPages(Eci(3, 1, 2, 4, False, True)).Count)
    End Sub

    <Fact>
    Public Sub FieldsPutTheEventsTextsUnderTheTemplatesLabels()
        Dim data As New ECI_Data With {.Heading = "Up next", .EnableNext = True, .EnableNextChar = ">", .ProgrammeNext = "News", _
            .TimeNext = "19:00", .MessageNext = "Tonight", .EnableLater = False, .ProgrammeLater = "Film", .TimeLater = "21:00", _
            .MessageLater = "Late", .EnableLaterChar = "<", .SlotFileName = "slot.png"}

        Dim uFields As ECI_Fields = Sample().Fields(10, data)

        ' Index 0 is left unchecked; slots 1 to 5 follow the label order of template 10's Field
        ' Details row.
        Assert.Equal({"Up next", ">", "News", "19:00", "Tonight"}, uFields.Field.Skip(1).Take(5))
        ' Later is switched off: its fields are sent, empty.
        Assert.Equal({"", "", "", ""}, uFields.Field.Skip(6).Take(4))
        Assert.True(uFields.Enabled.Skip(1).All(Function(b) b))
        ' Template 20 orders its labels differently: the slot file name comes second and slot 5 is
        ' empty and disabled.
        Assert.Equal({"Up next", "slot.png", "News", "19:00", ""}, Sample().Fields(20, data).Field.Skip(1).Take(5))
        Assert.False(Sample().Fields(20, data).Enabled(5))
        ' A template number with no Field Details row gives Nothing rather than an empty
        ' ECI_Fields.
        Assert.Null(Sample().Fields(99, data))
    End Sub

    <Fact>
    Public Sub AnUnknownLabelDisablesItsField()
        ' Column 0 is the template number, followed by 14 label texts, where "Nothing" is a
        ' literal label. "Odd" takes slot 0, "Heading" slot 1 and the unknown "Banana" slot 2.
        Dim labels As Object() = {10, "Odd", "Heading", "Banana", "Nothing", "Nothing", "Nothing", "Nothing", "Nothing", _
                                  "Nothing", "Nothing", "Nothing", "Nothing", "Nothing", "Nothing"}
        Dim bValid As Boolean
        ' This builds a minimal valid book: the version name holding 1, one template row of N/A
        ' wildcards pointing at page 10, and the labels under FieldDetails.
        Dim sFile As String = New TestWorkbook().AddSheet("Version", "ClarityGenVersion", New Object() {"ClarityGen Version", 1}) _
            .AddSheet("Template Order", "TemplateTable", New Object() {1, "N/A", "N/A", "N/A", "N/A", "N/A", 1, 10, 0, 0, 0, "ECA", "0", "0", "0"}) _
            .AddSheet("Field Details", "FieldDetails", labels).Save()

        Dim uFields As ECI_Fields = Load(sFile, bValid).Fields(10, New ECI_Data With {.Heading = "Up next"})

        Assert.True(bValid)
        Assert.Equal({True, False}, {uFields.Enabled(1), uFields.Enabled(2)})
        Assert.Equal("", uFields.Field(2))
    End Sub

    <Fact>
    Public Sub AWorkbookWithoutVersionOneIsRefused()
        ' One book lacks the ClarityGenVersion name and the other names a version of 2; both must
        ' be refused with an "Incorrect Format" box.
        Dim sNoVersion As String = New TestWorkbook().AddSheet("Version", Nothing, New Object() {"ClarityGen Version", 1}).Save()
        Dim sVersionTwo As String = New TestWorkbook().AddSheet("Version", "ClarityGenVersion", New Object() {"ClarityGen Version", 2}).Save()
        Dim bValid As Boolean = True
        Dim titles As New List(Of String)

        Load(sNoVersion, bValid, titles)
        Assert.False(bValid)
        ' Resetting to True means the next False can come only from the second load.
        bValid = True
        Load(sVersionTwo, bValid, titles)
        Assert.False(bValid)
        Assert.Equal({"Incorrect Format", "Incorrect Format"}, titles)
    End Sub
End Class
