''' <summary>
'''     ClarityGen keeps Settings.xml, template.xml and its logs in Application.StartupPath, which
'''     under the test host is the host's folder. The tests share it one at a time, and what they
'''     leave there is removed at the end.
''' </summary>
<CollectionDefinition("Program folder")>
Public Class ProgramFolderCollection
    Implements ICollectionFixture(Of ProgramFolder)
End Class

Public Class ProgramFolder
    Implements IDisposable

    Private ReadOnly sLeftBefore As String() = Directory.GetFileSystemEntries(Application.StartupPath)

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each sEntry As String In Directory.GetFileSystemEntries(Application.StartupPath).Except(sLeftBefore)
            If Directory.Exists(sEntry) Then Directory.Delete(sEntry, True) Else File.Delete(sEntry)
        Next
        Directory.Delete(Path.Combine(Path.GetTempPath(), "ClarityGen.Tests"), True)
    End Sub

    ''' <summary>A new empty folder for the files of one test.</summary>
    Friend Shared Function NewFolder() As String
        Dim sPath As String = Path.Combine(Path.GetTempPath(), "ClarityGen.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sPath)
        Return sPath
    End Function

    ''' <summary>
    '''     Writes Settings.xml with one empty row, then fills it through the program's own
    '''     SaveSettingsToFile, with the shipped samples and the stand-in's template job.
    ''' </summary>
    Friend Shared Sub WriteSettings(ByVal sJobPath As String, Optional ByVal iPortNo As Integer = 5000, _
                                    Optional ByVal sTemplateFile As String = "Jobs/Template.ppj")
        File.WriteAllText(Application.StartupPath & "/Settings.xml", "<settings><ClarityGen_Settings /></settings>")
        SaveSettingsToFile(Sample(""), sJobPath, Sample(sTemplateFile), "Job", "yyyyMMdd", "_00", 100, 10, _
                           "localhost", iPortNo, Sample("Samples/TemplateSettings.xls"))
    End Sub

    ''' <summary>A file that ships beside ClarityGen, which the build copies beside the tests.</summary>
    Friend Shared Function Sample(ByVal sName As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sName)
    End Function
End Class

''' <summary>
'''     Closes each message box that the code under test shows, as a user would, and keeps their
'''     titles.
''' </summary>
Friend Class MessageBoxes
    Implements IDisposable

    Friend ReadOnly Titles As New List(Of String)
    Private WithEvents tmrClose As New Timer With {.Interval = 50}

    Friend Sub New()
        tmrClose.Start()
    End Sub

    Private Sub tmrClose_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrClose.Tick
        For Each frmBox As Form In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Titles.Add(frmBox.Text)
            frmBox.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrClose.Dispose()
    End Sub
End Class

''' <summary>Builds .xls workbooks for the tests: sheets of rows from A1, each with a named range.</summary>
Friend Class TestWorkbook
    Private ReadOnly book As New HSSFWorkbook

    Friend Function AddSheet(ByVal sSheet As String, ByVal sRange As String, ByVal ParamArray rows As Object()()) As TestWorkbook
        Dim sheet As ISheet = book.CreateSheet(sSheet)
        For r As Integer = 0 To rows.Length - 1
            Dim row As IRow = sheet.CreateRow(r)
            For c As Integer = 0 To rows(r).Length - 1
                Dim value As Object = rows(r)(c)
                If TypeOf value Is Boolean Then
                    row.CreateCell(c).SetCellValue(CBool(value))
                ElseIf TypeOf value Is Integer Then
                    row.CreateCell(c).SetCellValue(CDbl(value))
                ElseIf value IsNot Nothing Then
                    row.CreateCell(c).SetCellValue(CStr(value))
                End If
            Next
        Next
        If sRange IsNot Nothing Then
            Dim name As IName = book.CreateName()
            name.NameName = sRange
            name.RefersToFormula = "'" & sSheet & "'!$A$1:$" & CellReference.ConvertNumToColString(rows(0).Length - 1) & "$" & rows.Length
        End If
        Return Me
    End Function

    Friend Function Save() As String
        Dim sFile As String = Path.Combine(ProgramFolder.NewFolder(), "book.xls")
        Using stream As FileStream = File.Create(sFile)
            book.Write(stream)
        End Using
        Return sFile
    End Function

    ''' <summary>One day sheet row: the ECI_Def columns, then fixed texts with Later enabled.</summary>
    Friend Shared Function DayRow(ByVal sName As String, ByVal iTypeID As Integer, ByVal iAFD As Integer, ByVal bPubAnno As Boolean, _
                                  ByVal iECADuration As Integer, ByVal iPubAnnoDuration As Integer) As Object()
        Return New Object() {sName, iTypeID, 1, iAFD, 1, bPubAnno, True, iECADuration, iPubAnnoDuration, _
            "Heading " & sName, "slot.png", True, True, False, "L", "N", "T", "Later show", "Next show", "Then show", _
            "20:00", "19:00", "21:00", "Later message", "Next message", "Then message"}
    End Function
End Class
