Imports CLARITYCOMLib

Public Class TemplateData

    Private dsTemplates As Template


    ''' <summary>
    '''     The sole (and optional) constructor for this class.
    '''     Opens the spreadsheet passed to it and reads in data
    '''     on each template, which it uses to populate its two data structures.
    '''     After the spreadsheets has been read and checked for consistency, an
    '''     XML representation of the data is written to disk.
    ''' </summary>
    ''' <param name="sExcelFileName">Full path and filename of the source file</param>
    ''' <param name="bValid">Output: Constructor will set flag of True or False to indicate if the source file was valid.</param>
    ''' <param name="mMessage">The calling class instance, so we can tell it of any error messages</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal sExcelFileName As String, ByRef bValid As Boolean, ByVal mMessage As MiveTiaMessage)
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook = Nothing

        Try
            xlWorkBook = xlApp.Workbooks.Open(sExcelFileName, ReadOnly:=True)

            ' This is created only after Open succeeds, so if Open throws, dsTemplates stays
            ' Nothing.
            dsTemplates = New Template

            ' The tables are filled and the XML written only when the version check passes.
            ' Otherwise the tables stay empty, GetPages returns Count 0 and Fields returns
            ' Nothing.
            bValid = bCheckVersion(xlWorkBook, mMessage)

            If bValid Then
                FillTemplateTable(xlWorkBook)
                FillFieldTable(xlWorkBook)
                ' The file is written next to the executable and replaces any earlier
                ' template.xml.
                dsTemplates.WriteXml(Application.StartupPath & "\template.xml")
            End If

        Catch excep As Exception
            ' Every failure in reading or parsing ends up here, so bValid is False even if the
            ' version check had already passed.
            bValid = False
            mMessage.Message("Problem with the Excel Template spreadsheet import")
            mMessage.Message("Please report the following message to BrideNex Ltd")
            mMessage.Message(excep.ToString)
            MessageBox.Show("Problem with the Excel Template spreadsheet import" & _
                            "Please report the following message to BrideNex Ltd." & _
                            "This message is also copied to the log file." & _
                            Environment.NewLine & excep.ToString, _
                              "Problem with Spreadsheet Import", _
                              MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            ' If Open threw, xlWorkBook is still Nothing. Closing without saving leaves the
            ' read-only source untouched and avoids a save prompt.
            If xlWorkBook IsNot Nothing Then
                xlWorkBook.Close(SaveChanges:=False)
            End If
            ' Quit runs only after the workbook is closed, so Excel has nothing open when it is
            ' told to exit.
            xlApp.Quit()
            If xlWorkBook IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlWorkBook) Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkBook)
            End If
            xlWorkBook = Nothing
            If System.Runtime.InteropServices.Marshal.IsComObject(xlApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
            xlApp = Nothing 'Clean Up
            ' Collecting and then waiting for finalizers frees COM wrappers that were never
            ' released directly, such as the Worksheet and Range objects from the Fill methods, so
            ' that the Excel process can exit even when this method failed partway.
            GC.Collect() 'Force Clean up of Com Objects even if this method didn't terminate properly.
            GC.WaitForPendingFinalizers()
        End Try
    End Sub


    ''' <summary>
    '''     Reads data from the 'Template Order' worksheet to populate the Template datatable
    ''' </summary>
    ''' <param name="xlWorkBook">The workbook to read data from</param>
    ''' <remarks></remarks>
    Private Sub FillTemplateTable(ByVal xlWorkBook As Excel.Workbook)
        Dim tRow As Template.TemplateRow
        Dim tTable As Template.TemplateDataTable

        Dim xlRange As Excel.Range

        Dim sTemp As String

        Dim row As Integer
        Dim MaxRows As Integer

        tTable = dsTemplates.Tables("Template")
        ' The table is cleared first so it holds only this import's rows.
        tTable.Rows.Clear()

        ' A missing sheet or named range throws here, and the constructor then reports the problem
        ' and sets bValid to False.
        xlRange = xlWorkBook.Worksheets("Template Order").range("TemplateTable")
        MaxRows = xlRange.Rows.Count
        For row = 1 To MaxRows
            tRow = tTable.NewTemplateRow
            ' ID is the zero-based position in the named range. Item indexes are one-based and
            ' relative to the range, not to the sheet.
            tRow.ID = row - 1
            ' An empty cell gives a Nothing value, so ToString throws. TypeID, Pages, the page
            ' numbers and the Dur columns have no N/A option, so every cell in the range must be
            ' filled. Integer.Parse rejects values that are not whole numbers, such as "2.5".
            tRow.TypeID = Integer.Parse(xlRange.Item(row, 1).value.ToString)

            sTemp = xlRange.Item(row, 2).value.ToString
            ' "N/A" is compared exactly and is case-sensitive. Any other text must parse, or the
            ' whole import fails through the constructor's Catch. When the Use flag is False,
            ' GetPages ignores this column, which is why the placeholder 0 never matters.
            tRow.UseOrderID = Not sTemp = "N/A"
            If tRow.UseOrderID Then
                tRow.OrderID = Integer.Parse(sTemp)
            Else
                tRow.OrderID = 0 'Must be zero, the column type is not null. Zero never gets used.
            End If

            sTemp = xlRange.Item(row, 3).value.ToString
            tRow.UseAFD = Not sTemp = "N/A"
            If tRow.UseAFD Then
                tRow.AFD = Integer.Parse(sTemp)
            Else
                tRow.AFD = 0 'Must be zero, the column type is not null. Zero never gets used.
            End If

            sTemp = xlRange.Item(row, 4).value.ToString
            tRow.UseCreditStyleID = Not sTemp = "N/A"
            If tRow.UseCreditStyleID Then
                tRow.CreditStyleID = Integer.Parse(sTemp)
            Else
                tRow.CreditStyleID = 0 'Must be zero, the column type is not null. Zero never gets used.
            End If

            sTemp = xlRange.Item(row, 5).value.ToString
            tRow.UsePubAnno = Not sTemp = "N/A"
            If tRow.UsePubAnno Then
                ' Boolean.Parse accepts "True" or "False" in any case, which is how Excel boolean
                ' cells convert to text.
                tRow.PubAnno = Boolean.Parse(sTemp)
            Else
                tRow.PubAnno = False 'Default value (Never gets used)
            End If

            sTemp = xlRange.Item(row, 6).value.ToString
            tRow.UseNextTimeCaption = Not sTemp = "N/A"
            If tRow.UseNextTimeCaption Then
                tRow.NextTimeCaption = Boolean.Parse(sTemp)
            Else
                tRow.NextTimeCaption = False 'Default value (Never gets used)
            End If

            ' Columns 7 to 15 hold the page count, four page numbers, then four duration
            ' instructions ("Wait", "0", "ECA", "PUB"). The instructions are kept as text and
            ' interpreted by GetPages.
            tRow.Pages = Integer.Parse(xlRange.Item(row, 7).value.ToString)

            tRow.PageX = Integer.Parse(xlRange.Item(row, 8).value.ToString)
            tRow._PageX_1 = Integer.Parse(xlRange.Item(row, 9).value.ToString)
            tRow._PageX_2 = Integer.Parse(xlRange.Item(row, 10).value.ToString)
            tRow._PageX_3 = Integer.Parse(xlRange.Item(row, 11).value.ToString)

            tRow.DurX = xlRange.Item(row, 12).value.ToString
            tRow._DurX_1 = xlRange.Item(row, 13).value.ToString
            tRow._DurX_2 = xlRange.Item(row, 14).value.ToString
            tRow._DurX_3 = xlRange.Item(row, 15).value.ToString

            tTable.AddTemplateRow(tRow)
        Next
    End Sub


    ''' <summary>
    '''     Reads data from the 'Fields Details' worksheet to populate the Field_Details datatable
    ''' </summary>
    ''' <param name="xlWorkBook">The workbook to read data from</param>
    ''' <remarks></remarks>
    Private Sub FillFieldTable(ByVal xlWorkBook As Excel.Workbook)
        Dim fRow As Template.Field_DetailsRow
        Dim fTable As Template.Field_DetailsDataTable

        Dim xlRange As Excel.Range

        Dim row As Integer
        Dim MaxRows As Integer

        ' The table name contains a space, matching the name Fields uses to look it up.
        fTable = dsTemplates.Tables("Field Details")
        fTable.Rows.Clear()

        xlRange = xlWorkBook.Worksheets("Field Details").range("FieldDetails")
        MaxRows = xlRange.Rows.Count
        For row = 1 To MaxRows
            fRow = fTable.NewField_DetailsRow

            fRow.ID = row - 1
            ' Column 1 is the template number that Fields looks up. Columns 3 to 15 hold the
            ' labels for fields 1 to 13.
            fRow.Template = Integer.Parse(xlRange.Item(row, 1).value.ToString)
            fRow.Description = xlRange.Item(row, 2).value.ToString

            fRow.Field01 = xlRange.Item(row, 3).value.ToString
            fRow.Field02 = xlRange.Item(row, 4).value.ToString
            fRow.Field03 = xlRange.Item(row, 5).value.ToString
            fRow.Field04 = xlRange.Item(row, 6).value.ToString
            fRow.Field05 = xlRange.Item(row, 7).value.ToString
            fRow.Field06 = xlRange.Item(row, 8).value.ToString
            fRow.Field07 = xlRange.Item(row, 9).value.ToString
            fRow.Field08 = xlRange.Item(row, 10).value.ToString
            fRow.Field09 = xlRange.Item(row, 11).value.ToString
            fRow.Field10 = xlRange.Item(row, 12).value.ToString
            fRow.Field11 = xlRange.Item(row, 13).value.ToString
            fRow.Field12 = xlRange.Item(row, 14).value.ToString
            fRow.Field13 = xlRange.Item(row, 15).value.ToString

            fTable.AddField_DetailsRow(fRow)
        Next

    End Sub


    ''' <summary>
    '''     Function to return the Pages object for a given template.
    ''' </summary>
    ''' <param name="eci">One full estimated caption record, which is used to match fields against those recorded in the template parameters.</param>
    ''' <returns>Returns the Pages object which records how many pages for the template.</returns>
    ''' <remarks>This sub looks at each template until it finds a match or runs out of template records.</remarks>
    Public Function GetPages(ByVal eci As ECI_Def) As Pages
        Dim tRow As Template.TemplateRow
        Dim tTable As Template.TemplateDataTable
        Dim pReturn As New Pages
        Dim bFound As Boolean

        tTable = DirectCast(dsTemplates.Tables("Template"), Template.TemplateDataTable)
        bFound = False
        ' The first matching row wins, so row order in the sheet sets priority. For the same
        ' TypeID, specific rows must come before rows that use N/A wildcards.
        For Each tRow In tTable.Rows
            ' A criterion whose Use flag is False matches any value, but TypeID must always match.
            ' Because this uses Or rather than OrElse, both sides are evaluated, and both are
            ' plain field reads.
            If (eci.AFD = tRow.AFD Or Not tRow.UseAFD) And _
               (eci.CreditStyleID = tRow.CreditStyleID Or Not tRow.UseCreditStyleID) And _
               (eci.NextTimeCaption = tRow.NextTimeCaption Or Not tRow.UseNextTimeCaption) And _
               (eci.OrderID = tRow.OrderID Or Not tRow.UseOrderID) And _
               (eci.PubAnno = tRow.PubAnno Or Not tRow.UsePubAnno) And _
               eci.TypeID = tRow.TypeID Then

                ' Count comes from the sheet. All four Page, Wait and Dur slots are filled
                ' whatever its value is.
                pReturn.Count = tRow.Pages

                pReturn.Page(0) = tRow.PageX
                pReturn.Page(1) = tRow._PageX_1
                pReturn.Page(2) = tRow._PageX_2
                pReturn.Page(3) = tRow._PageX_3

                pReturn.Wait(0) = bGenWait(tRow.DurX)
                pReturn.Wait(1) = bGenWait(tRow._DurX_1)
                pReturn.Wait(2) = bGenWait(tRow._DurX_2)
                pReturn.Wait(3) = bGenWait(tRow._DurX_3)

                pReturn.Dur(0) = sGenDur(tRow.DurX, eci)
                pReturn.Dur(1) = sGenDur(tRow._DurX_1, eci)
                pReturn.Dur(2) = sGenDur(tRow._DurX_2, eci)
                pReturn.Dur(3) = sGenDur(tRow._DurX_3, eci)

                bFound = True
                Exit For
            End If
        Next
        ' When nothing matches, Count is 0 and Page, Wait and Dur keep whatever defaults a new
        ' Pages gives them.
        If bFound Then
            GetPages = pReturn
        Else
            pReturn.Count = 0
            GetPages = pReturn
        End If

    End Function


    ''' <summary>
    '''     Utility function: Returns True if sTemp indicates this page is a waiting page
    ''' </summary>
    ''' <param name="sTemp">Spreadsheet instruction</param>
    ''' <returns>True if this page is a WAIT page</returns>
    ''' <remarks></remarks>
    Private Function bGenWait(ByVal sTemp As String) As Boolean
        ' Unlike sGenDur, this match is case-sensitive: only the exact text "Wait" marks a wait
        ' page.
        Return sTemp = "Wait"
    End Function


    ''' <summary>
    '''     Utility function: Returns the appropriate duration for this page
    ''' </summary>
    ''' <param name="sTemp">Spreadsheet instruction</param>
    ''' <param name="eci">The record being considered</param>
    ''' <returns>Returns the appropriate duration depending on the instruction</returns>
    ''' <remarks></remarks>
    Private Function sGenDur(ByVal sTemp As String, ByVal eci As ECI_Def) As String
        ' The instruction is upper-cased first, so "eca" and "Eca" also match. The value is
        ' formatted with at least two digits and then ":00" is added: 5 gives "05:00" and 125
        ' gives "125:00". Any instruction not listed gives "00:00".
        Select Case sTemp.ToUpper
            Case "WAIT", "0"
                Return "00:00"
            Case "ECA"
                Return eci.ECADuration.ToString("00") & ":00"
            Case "PUB"
                Return eci.PubAnnoDuration.ToString("00") & ":00"
            Case Else
                Return "00:00"
        End Select
    End Function


    ''' <summary>
    '''     Function to return a data structure that records the wording (if any) to be added
    '''     as the text for each field in the caption.
    '''     This information comes from the spreadsheet, plus the wording given in the estimated
    '''     caption.
    ''' </summary>
    ''' <param name="iTemplate">ID code for the Template being used</param>
    ''' <param name="data">Extra data from the estimated caption</param>
    ''' <returns>Data structure that records the wording (if any) to be added
    '''     as the text for each field in the caption.</returns>
    ''' <remarks></remarks>
    Public Function Fields(ByVal iTemplate As Integer, ByVal data As ECI_Data) As ECI_Fields
        Dim drField As Template.Field_DetailsRow
        Dim FieldDetails As Template.Field_DetailsDataTable

        Dim eExtractedFields As ECI_Fields
        Dim eLabeledFields As ECI_Fields

        FieldDetails = DirectCast(dsTemplates.Tables("Field Details"), Template.Field_DetailsDataTable)

        ' The first row with a matching Template number is used. If none matches, this returns
        ' Nothing and the caller must handle that.
        drField = drFindTemplate(iTemplate, FieldDetails)
        If drField IsNot Nothing Then
            eLabeledFields = eGetFieldDescriptions(drField)
            eExtractedFields = eGetFieldData(eLabeledFields, data)
            Return eExtractedFields
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    '''     Utility function to find and get the template record appropriate to iTemplate
    ''' </summary>
    ''' <param name="iTemplate">ID code for the Template being used</param>
    ''' <param name="dt">The Field_Details datatable, which has been populated from a spreadsheet</param>
    ''' <returns>The appropriate template record</returns>
    ''' <remarks></remarks>
    Private Function drFindTemplate(ByVal iTemplate As Integer, ByVal dt As Template.Field_DetailsDataTable) As Template.Field_DetailsRow
        Dim drField As Template.Field_DetailsRow

        For Each drField In dt.Rows
            If drField.Template = iTemplate Then
                Return drField
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    '''     Function that sort data from the estimated caption into the appropriate fields and returns this information in a data structure
    ''' </summary>
    ''' <param name="eField">Data structure that records the wording (if any) to be added
    '''     as the text for each field in the caption.</param>
    ''' <param name="data">Extra data from the estimated caption</param>
    ''' <returns>ECI_Fields (data structure covering each field) that records what wording needs to be inserted into each field in the caption</returns>
    ''' <remarks></remarks>
    Private Function eGetFieldData(ByVal eField As ECI_Fields, ByVal data As ECI_Data) As ECI_Fields
        Dim eReturn As New ECI_Fields
        Dim A As Integer
        Dim sTemp As String
        Dim sTempUpper As String

        ' Index 0 is skipped; eGetFieldDescriptions fills indexes 1 to 13.
        For A = 1 To eField.Field.GetUpperBound(0)
            sTemp = eField.Field(A)
            sTempUpper = sTemp.ToUpper
            ' Labels match in any case. Later, Next and Then fields stay Enabled but get empty
            ' text when their Enable flag is off. "NOTHING" and any unrecognised label are
            ' disabled.
            Select Case sTempUpper
                Case "NOTHING"
                    eReturn.Field(A) = ""

                    eReturn.Enabled(A) = False
                Case "ENABLELATERCHAR"
                    eReturn.Enabled(A) = True
                    If data.EnableLater Then
                        eReturn.Field(A) = data.EnableLaterChar
                    Else
                        eReturn.Field(A) = ""
                    End If
                Case "ENABLENEXTCHAR"
                    If data.EnableNext Then
                        eReturn.Field(A) = data.EnableNextChar
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "ENABLETHENCHAR"
                    If data.EnableThen Then
                        eReturn.Field(A) = data.EnableThenChar
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "HEADING"
                    eReturn.Field(A) = data.Heading
                    eReturn.Enabled(A) = True
                Case "MESSAGELATER"
                    If data.EnableLater Then
                        eReturn.Field(A) = data.MessageLater
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "MESSAGENEXT"
                    If data.EnableNext Then
                        eReturn.Field(A) = data.MessageNext
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "MESSAGETHEN"
                    If data.EnableThen Then
                        eReturn.Field(A) = data.MessageThen
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "PROGRAMMELATER"
                    If data.EnableLater Then
                        eReturn.Field(A) = data.ProgrammeLater
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "PROGRAMMENEXT"
                    If data.EnableNext Then
                        eReturn.Field(A) = data.ProgrammeNext
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "PROGRAMMETHEN"
                    If data.EnableThen Then
                        eReturn.Field(A) = data.ProgrammeThen
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "SLOTFILENAME"
                    eReturn.Field(A) = data.SlotFileName
                    eReturn.Enabled(A) = True
                Case "TIMELATER"
                    If data.EnableLater Then
                        eReturn.Field(A) = data.TimeLater
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "TIMENEXT"
                    If data.EnableNext Then
                        eReturn.Field(A) = data.TimeNext
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case "TIMETHEN"
                    If data.EnableThen Then
                        eReturn.Field(A) = data.TimeThen
                    Else
                        eReturn.Field(A) = ""
                    End If
                    eReturn.Enabled(A) = True
                Case Else
                    eReturn.Field(A) = ""
                    eReturn.Enabled(A) = False
            End Select
        Next

        Return eReturn
    End Function


    ''' <summary>
    '''     Function to associate each field with its label
    ''' </summary>
    ''' <param name="dr">The relevant template spreadsheet row</param>
    ''' <returns>ECI_Fields (data structure covering each field) that records which label appears at which field in the template</returns>
    ''' <remarks></remarks>
    Private Function eGetFieldDescriptions(ByVal dr As Template.Field_DetailsRow) As ECI_Fields
        ' Each Field here holds the label text from the sheet, not caption content; eGetFieldData
        ' turns the labels into the caption's text.
        Dim eReturn As New ECI_Fields

        eReturn.Field(1) = dr.Field01
        eReturn.Field(2) = dr.Field02
        eReturn.Field(3) = dr.Field03
        eReturn.Field(4) = dr.Field04
        eReturn.Field(5) = dr.Field05
        eReturn.Field(6) = dr.Field06
        eReturn.Field(7) = dr.Field07
        eReturn.Field(8) = dr.Field08
        eReturn.Field(9) = dr.Field09
        eReturn.Field(10) = dr.Field10
        eReturn.Field(11) = dr.Field11
        eReturn.Field(12) = dr.Field12
        eReturn.Field(13) = dr.Field13

        Return eReturn

    End Function


    ''' <summary>
    '''     Function to check the validity of the Excel file
    ''' </summary>
    ''' <param name="xlWorkbook">The workbook full of data to be checked</param>
    ''' <param name="mMessage">The calling class instance, so we can tell it of any error messages</param>
    ''' <returns>True if the file is valid fo use</returns>
    ''' <remarks></remarks>
    Private Function bCheckVersion(ByVal xlWorkbook As Excel.Workbook, ByVal mMessage As MiveTiaMessage) As Boolean
        Dim xlRange As Excel.Range
        Try
            ' The version marker must be a named range on the first worksheet, with the label in
            ' its first cell and the version number in its second.
            xlRange = xlWorkbook.Worksheets(1).range("ClarityGenVersion")
            If xlRange.Item(1, 1).value.ToString.ToUpper = "CLARITYGEN VERSION" Then
                ' The value is parsed as a Double, so "1" and "1.0" pass while "1.1" fails.
                ' Parsing uses the current culture.
                If Double.Parse(xlRange.Item(1, 2).value.ToString) = 1 Then
                    Return True
                Else
                    mMessage.Message("The Excel Template Settings spreadsheet is not of the correct format")
                    MessageBox.Show("The Excel Template Settings spreadsheet is not of the correct format", "Incorrect Format", _
                                      MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            Else
                mMessage.Message("The Excel Template Settings spreadsheet is not of the correct format")
                MessageBox.Show("The Excel Template Settings spreadsheet is not of the correct format", "Incorrect Format", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
        Catch excep As System.Runtime.InteropServices.COMException
            ' Only this one COM error code is reported as a wrong-format sheet. Any other COM
            ' error is shown in full so it can be reported.
            If excep.ErrorCode = -2146827284 Then
                mMessage.Message("The Excel Template Settings spreadsheet is not of the correct format")
                MessageBox.Show("The Excel Template Settings spreadsheet is not of the correct format", "Incorrect Format", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                mMessage.Message("Problem with the Excel Template Settings spreadsheet import")
                mMessage.Message("Please report the following message to BrideNex Ltd")
                mMessage.Message(excep.ToString)
                MessageBox.Show("Problem with the Excel Template Settings spreadsheet import" & _
                                "Please report the following message to BrideNex Ltd." & _
                                "This message is also copied to the log file." & _
                                Environment.NewLine & excep.ToString, _
                                  "Problem with Spreadsheet Import", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Every failure path returns False after telling both the log and the user.
            Return False
        Catch excep As Exception
            mMessage.Message("Problem with the Excel Template Settings spreadsheet import")
            mMessage.Message("Please report the following message to BrideNex Ltd")
            mMessage.Message(excep.ToString)
            MessageBox.Show("Problem with the Excel Template Settings spreadsheet import" & _
                            "Please report the following message to BrideNex Ltd." & _
                            "This message is also copied to the log file." & _
                            Environment.NewLine & excep.ToString, _
                              "Problem with Spreadsheet Import", _
                              MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function

End Class
