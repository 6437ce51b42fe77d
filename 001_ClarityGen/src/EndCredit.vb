''' <summary>
'''     One event of the day sheet: the values that TemplateData.GetPages matches against the
'''     template settings.
''' </summary>
Public Structure ECI_Def
    Public Name As String
    Public TypeID As Integer
    Public OrderID As Integer
    Public AFD As Integer
    Public CreditStyleID As Integer
    Public PubAnno As Boolean
    Public NextTimeCaption As Boolean
    Public ECADuration As Integer
    Public PubAnnoDuration As Integer
End Structure

''' <summary>
'''     The texts of one event of the day sheet, which TemplateData.Fields puts into the fields.
''' </summary>
Public Structure ECI_Data
    Public Heading As String
    Public SlotFileName As String
    Public EnableLater As Boolean
    Public EnableNext As Boolean
    Public EnableThen As Boolean
    Public EnableLaterChar As String
    Public EnableNextChar As String
    Public EnableThenChar As String
    Public ProgrammeLater As String
    Public ProgrammeNext As String
    Public ProgrammeThen As String
    Public TimeLater As String
    Public TimeNext As String
    Public TimeThen As String
    Public MessageLater As String
    Public MessageNext As String
    Public MessageThen As String
End Structure

Public Class EndCredit

    Private uECI() As ECI_Def
    Private uECIData() As ECI_Data


    ''' <summary>
    '''     Opens the Excel Day Sheet passed to it and reads one event a row from the named range
    '''     EndCredits on its first worksheet. The 26 columns are the members of ECI_Def, then
    '''     those of ECI_Data, in the order they are declared.
    ''' </summary>
    ''' <param name="sExcelFileName">Full path and filename of the day sheet</param>
    ''' <param name="bValid">Output: True when every row was read.</param>
    ''' <param name="mMessage">The calling class instance, so we can tell it of any error messages</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal sExcelFileName As String, ByRef bValid As Boolean, ByVal mMessage As MiveTiaMessage)
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook = Nothing
        Dim xlRange As Excel.Range
        Dim row As Integer
        Dim MaxRows As Integer

        Try
            xlWorkBook = xlApp.Workbooks.Open(sExcelFileName, ReadOnly:=True)
            xlRange = xlWorkBook.Worksheets(1).range("EndCredits")
            MaxRows = xlRange.Rows.Count
            ReDim uECI(MaxRows - 1)
            ReDim uECIData(MaxRows - 1)
            For row = 1 To MaxRows
                ReadRow(xlRange, row)
            Next
            bValid = True

        Catch excep As Exception
            bValid = False
            mMessage.Message("Problem with the Excel Day Sheet import")
            If row > 0 Then
                mMessage.Message("Row " & row & " of the EndCredits range could not be read")
            End If
            mMessage.Message(excep.ToString)
            MessageBox.Show("Problem with the Excel Day Sheet import. " & _
                            IIf(row > 0, "Row " & row & " of the EndCredits range could not be read. ", "") & _
                            "This message is also copied to the log file." & _
                            Environment.NewLine & excep.ToString, _
                              "Problem with Spreadsheet Import", _
                              MessageBoxButtons.OK, MessageBoxIcon.Information)

        Finally
            If xlWorkBook IsNot Nothing Then
                xlWorkBook.Close(SaveChanges:=False)
            End If
            xlApp.Quit()
            If xlWorkBook IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlWorkBook) Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkBook)
            End If
            xlWorkBook = Nothing
            If System.Runtime.InteropServices.Marshal.IsComObject(xlApp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlApp)
            xlApp = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try
    End Sub


    ''' <summary>
    '''     Reads one row of the range into uECI and uECIData. Whole numbers and True/False
    '''     cells must be filled; an empty text cell gives "".
    ''' </summary>
    Private Sub ReadRow(ByVal xlRange As Excel.Range, ByVal row As Integer)
        With uECI(row - 1)
            .Name = xlRange.Item(row, 1).value & ""
            .TypeID = Integer.Parse(xlRange.Item(row, 2).value.ToString)
            .OrderID = Integer.Parse(xlRange.Item(row, 3).value.ToString)
            .AFD = Integer.Parse(xlRange.Item(row, 4).value.ToString)
            .CreditStyleID = Integer.Parse(xlRange.Item(row, 5).value.ToString)
            .PubAnno = Boolean.Parse(xlRange.Item(row, 6).value.ToString)
            .NextTimeCaption = Boolean.Parse(xlRange.Item(row, 7).value.ToString)
            .ECADuration = Integer.Parse(xlRange.Item(row, 8).value.ToString)
            .PubAnnoDuration = Integer.Parse(xlRange.Item(row, 9).value.ToString)
        End With
        With uECIData(row - 1)
            .Heading = xlRange.Item(row, 10).value & ""
            .SlotFileName = xlRange.Item(row, 11).value & ""
            .EnableLater = Boolean.Parse(xlRange.Item(row, 12).value.ToString)
            .EnableNext = Boolean.Parse(xlRange.Item(row, 13).value.ToString)
            .EnableThen = Boolean.Parse(xlRange.Item(row, 14).value.ToString)
            .EnableLaterChar = xlRange.Item(row, 15).value & ""
            .EnableNextChar = xlRange.Item(row, 16).value & ""
            .EnableThenChar = xlRange.Item(row, 17).value & ""
            .ProgrammeLater = xlRange.Item(row, 18).value & ""
            .ProgrammeNext = xlRange.Item(row, 19).value & ""
            .ProgrammeThen = xlRange.Item(row, 20).value & ""
            .TimeLater = xlRange.Item(row, 21).value & ""
            .TimeNext = xlRange.Item(row, 22).value & ""
            .TimeThen = xlRange.Item(row, 23).value & ""
            .MessageLater = xlRange.Item(row, 24).value & ""
            .MessageNext = xlRange.Item(row, 25).value & ""
            .MessageThen = xlRange.Item(row, 26).value & ""
        End With
    End Sub


    ''' <summary>The number of events read.</summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return uECI.Length
        End Get
    End Property

    Public ReadOnly Property ECI(ByVal iIndex As Integer) As ECI_Def
        Get
            Return uECI(iIndex)
        End Get
    End Property

    Public ReadOnly Property ECIData(ByVal iIndex As Integer) As ECI_Data
        Get
            Return uECIData(iIndex)
        End Get
    End Property

End Class
