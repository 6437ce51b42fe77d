' Reads and writes the application settings kept in Settings.xml in the startup folder through a
' typed dataset. It also builds project file names from a prefix, the current time and a version
' number, strips strings down to letters and digits, and maps AFD codes to aspect-ratio labels.
' The MiveTiaMessage class adds messages to a ListBox and can append them to a daily text log,
' keeping the list scrolled to its end. When built with logging on, it first moves .txt logs older
' than seven days into month-named subfolders, and each move is reported through its own Message
' method.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text

Module GeneralModule

    'Global frmSettings object.
    Friend frmS As frmSettings
#Region "Clarity Settings"
    ''' <summary>
    ''' Each getter turns a null column into "" or 0, so callers can't tell a missing value from a
    ''' stored empty or zero one; when the value is present the file is parsed twice, once for the
    ''' null test and once for the value.
    ''' </summary>
    Friend Function sGetDefaultExcelPath() As String
        If drZero.IsDefault_Excel_PathNull Then
            Return ""
        Else : Return drZero.Default_Excel_Path
        End If
    End Function

    Friend Function sGetDefaultClarityJobPath() As String
        If drZero.IsDefault_Clarity_Job_PathNull Then
            Return ""
        Else : Return drZero.Default_Clarity_Job_Path
        End If
    End Function

    Friend Function sGetTemplateFile() As String
        If drZero().IsClarity_Template_FileNull Then
            Return ""
        Else : Return drZero().Clarity_Template_File
        End If
    End Function

    Friend Function sGetExcelTemplateSettings() As String
        If drZero.IsExcel_Template_Settings_FileNull Then
            Return ""
        Else : Return drZero.Excel_Template_Settings_File
        End If
    End Function

    Friend Function sGetJobPrefix() As String
        If drZero().IsJob_PrefixNull Then
            Return ""
        Else : Return drZero().Job_Prefix
        End If
    End Function

    Friend Function sGetJobDateFormat() As String
        If drZero.IsJob_Date_FormatNull Then
            Return ""
        Else : Return drZero.Job_Date_Format
        End If
    End Function

    Friend Function sGetJobVersionFormat() As String
        If drZero.IsJob_Version_FormatNull Then
            Return ""
        Else : Return drZero().Job_Version_Format
        End If
    End Function

    Friend Function sGetHostName() As String
        If drZero.IsClarity_HostnameNull Then
            Return ""
        Else : Return drZero.Clarity_Hostname
        End If
    End Function

    Friend Function iGetFirstPage() As Integer
        If drZero.IsFirstPageNoNull Then
            Return 0
        Else : Return drZero.FirstPageNo
        End If
    End Function

    Friend Function iGetPageIncrement() As Integer
        If drZero.IsPageIncrementNull Then
            Return 0
        Else : Return drZero.PageIncrement
        End If
    End Function

    Friend Function iGetPortNo() As Integer
        If drZero.IsClarity_Port_NoNull Then
            Return 0
        Else : Return drZero.Clarity_Port_No
        End If
    End Function

    ''' <summary>
    ''' Builds a new dataset and parses Settings.xml on every call, so settings are never cached;
    ''' ReadXml throws if the file is missing, and Rows(0) throws if the table has no rows.
    ''' </summary>
    Private Function drZero() As settings.ClarityGen_SettingsRow
        Dim ds As New settings, sFile As String = Application.StartupPath & "\Settings.xml"
        ds.ReadXml(sFile)
        Return DirectCast(ds.ClarityGen_Settings.Rows(0), settings.ClarityGen_SettingsRow)
    End Function

    ''' <summary>
    ''' Overwrites all eleven columns of the first row, then writes the whole dataset back over
    ''' Settings.xml; it needs the file to exist with at least one row already.
    ''' </summary>
    Friend Sub SaveSettingsToFile(ByVal sExcelPath As String, ByVal sClarityPath As String, ByVal sTemplateFile As String, _
    ByVal sJobPrefix As String, ByVal sJobDateFormat As String, ByVal sJobVersionFormat As String, ByVal iStartPage As Integer, ByVal iPageIncrement As Integer, ByVal sHostName As String, ByVal iPortNo As Integer, ByVal sExcelTemplateSettings As String)
        Dim ds As New settings, sFile As String = Application.StartupPath & "\Settings.xml"
        ds.ReadXml(sFile)
        With DirectCast(ds.ClarityGen_Settings.Rows(0), settings.ClarityGen_SettingsRow)
            ' BeginEdit and EndEdit group the eleven assignments into a single edit of the row.
            .BeginEdit()
            .Default_Excel_Path = sExcelPath
            .Default_Clarity_Job_Path = sClarityPath
            .Clarity_Template_File = sTemplateFile
            .Job_Prefix = sJobPrefix
            .Job_Date_Format = sJobDateFormat
            .Job_Version_Format = sJobVersionFormat
            .FirstPageNo = iStartPage
            .PageIncrement = iPageIncrement
            .Clarity_Hostname = sHostName
            .Clarity_Port_No = iPortNo
            .Excel_Template_Settings_File = sExcelTemplateSettings
            .EndEdit()
        End With
        ds.WriteXml(sFile)
    End Sub
#End Region

#Region " Dynamic name "

    ''' <summary>
    ''' The date part comes from Now, so the name changes with the clock; for example version 3 with
    ''' format "00" adds "03" before ".ppj", and an sPath ending in "\" gives a doubled separator.
    ''' </summary>
    Friend Function sCalcProjectFile(ByVal sPath As String, ByVal sPrefix As String, ByVal sDateFormat As String, ByVal iVersion As Integer, ByVal sVersionFormat As String) As String
        Return sPath & "\" & sPrefix & Now.ToString(sDateFormat) & iVersion.ToString(sVersionFormat) & ".ppj"
    End Function

    ''' <summary>
    ''' Only characters that pass Char.IsLetterOrDigit are kept, so "A-1 b_2" becomes "A1b2"; the
    ''' builder is sized to the input length, which is the most it can hold.
    ''' </summary>
    Friend Function sAlphaNumeric(ByVal sTemp As String) As String
        Dim c As Char
        Dim sb As New StringBuilder(sTemp.Length)
        For Each c In sTemp
            If Char.IsLetterOrDigit(c) Then
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

#End Region

    ''' <summary>
    ''' Codes 1 and 5 give "4:3", and 2, 6 and 7 give "16:9"; any other value, including 0, 3 and 4,
    ''' returns the text "Invalid AFD" rather than throwing.
    ''' </summary>
    Friend Function sAFDDisplay(ByVal iAFD As Integer) As String
        Select Case iAFD
            Case 1, 5
                Return "4:3"
            Case 2, 6, 7
                Return "16:9"
            Case Else : Return "Invalid AFD"
        End Select
    End Function

End Module

Public Class MiveTiaMessage

#Region "Members"
    'Log file path.
    Private sLogPath As String = Application.StartupPath & "\logs\"
    'Display time flag.
    Private bTime As Boolean
    'Keep visible flag.
    Private bKeepVisable As Boolean
    'Object for outputting messages.
    Private lstMessage As ListBox
    'Write log file flag.
    Private bLogFile As Boolean
    'Channel ID, used for multiple log files.
    Private iLogChannelID As Integer
#End Region

#Region "constructor"
    ''' <summary>
    ''' The fields are set before archiving runs because AutoArchiveFolder calls back into Message
    ''' through Me, which needs the list and flags in place.
    ''' </summary>
    Friend Sub New(ByRef lst As ListBox, ByVal bOutputTime As Boolean, ByVal bKeepBottomVisible As Boolean, _
    ByVal bWriteLogFile As Boolean, Optional ByVal iChannelID As Integer = 0)
        Me.lstMessage = lst
        Me.bTime = bOutputTime
        Me.bKeepVisable = bKeepBottomVisible
        Me.bLogFile = bWriteLogFile
        Me.iLogChannelID = iChannelID
        ' Archiving happens once here, so a long-running instance doesn't re-archive the logs
        ' until a new one is created.
        If bLogFile Then AutoArchiveFolder(sLogPath, "*.txt", 7, Me)
    End Sub
#End Region

#Region " Properties "

    Friend Property WriteLogFile() As Boolean
        Get
            WriteLogFile = bLogFile
        End Get
        Set(ByVal Value As Boolean)
            bLogFile = Value
        End Set
    End Property

    Friend Property ChannelID() As Integer
        Get
            ChannelID = iLogChannelID
        End Get

        Set(ByVal Value As Integer)
            iLogChannelID = Value
        End Set
    End Property

    Friend Property OutputTime() As Boolean
        Get
            OutputTime = bTime
        End Get
        Set(ByVal Value As Boolean)
            bTime = Value
        End Set
    End Property

    Friend Property KeepVisable() As Boolean
        Get
            KeepVisable = bKeepVisable
        End Get
        Set(ByVal Value As Boolean)
            bKeepVisable = Value
        End Set
    End Property

#End Region

#Region "methods"

    ''' <summary>
    ''' The log file is opened and closed on every call, and its name comes from the current date,
    ''' so messages after midnight go into a new file; sMessage is joined with &amp; under Option
    ''' Strict Off, so the object is converted to text at run time.
    ''' </summary>
    Friend Sub Message(ByVal sMessage As Object)

        Dim swLogger As StreamWriter
        'Write to log file.
        If bLogFile Then
            'Check log file exists.
            If Not Directory.Exists(sLogPath) Then
                Directory.CreateDirectory(sLogPath)
            End If
            Dim sFileName As String = sLogFileName()
            'Open file for logging.
            If File.Exists(sFileName) Then
                swLogger = File.AppendText(sFileName)
            Else
                swLogger = File.CreateText(sFileName)
            End If
            'Write to and close the file.
            If bTime Then
                ' The same time prefix goes to the file and to the list, keeping the two in step.
                swLogger.WriteLine(Now.ToLongTimeString & ": " & sMessage)
            Else
                swLogger.WriteLine(sMessage)
            End If
            ' Flushing and closing each time means the file isn't held open between messages.
            swLogger.Flush()
            swLogger.Close()
        End If
        'Write to list, optionally with time.
        If bTime Then
            lstMessage.Items.Add(Now.ToLongTimeString & ": " & sMessage)
        Else
            lstMessage.Items.Add(sMessage)
        End If
        'Keep the listbox scrolled to the bottom.
        If bKeepVisable Then MoveScroll()
        'Message list box control refresh.
        lstMessage.Refresh()
    End Sub

    Private Sub MoveScroll()

        Dim iNoShown As Integer, iPos As Integer

        'Discover the number of rows that can be displayed in the listbox.
        iNoShown = lstMessage.Height \ lstMessage.ItemHeight
        'Adjust to bottom.
        iPos = lstMessage.Items.Count - iNoShown
        ' With no more items than rows fit, iPos is zero or negative and the scroll position is
        ' left alone.
        If iPos > 0 Then lstMessage.TopIndex = iPos

    End Sub

    Friend Sub Clear()
        lstMessage.Items.Clear()
    End Sub

    Private Function sLogFileName() As String
        ' Gives "Log-dd-MM-yyyy.txt" in the log folder; the name depends only on the date.
        sLogFileName = sLogPath & "Log" & Now.ToString("-dd-MM-yyyy") & ".txt"
    End Function

    ''' <summary>
    ''' Moves each file in the folder that matches the pattern and was created before the cutoff
    ''' into a subfolder named by the full month name and year of its creation time. Only the top
    ''' folder is searched, so files already archived in month folders aren't moved again.
    ''' </summary>
    Friend Sub AutoArchiveFolder(ByVal sFolderName As String, ByVal sExt As String, ByVal iOlderThanDays As Integer, Optional ByRef objMessage As MiveTiaMessage = Nothing)

        Dim nowCutOff As Date, fiFile As IO.FileInfo, sNewFolderName As String, sFile As String
        'Taking the folder name passes this routine an extension. This extension is what the user wants
        'to process. For example the log files are *.txt files.
        If sFolderName.EndsWith("\") Then
            ' The trailing backslash is removed because one is added back when the month folder
            ' path is built.
            sFolderName = sFolderName.Substring(0, sFolderName.Length - 1)
        End If
        'Set the now cutoff date to go back the required days.
        nowCutOff = Now.AddDays(-iOlderThanDays)
        'Have to trap *. and leading . if it is there. This is because the search function requires *.*
        If Not (sExt.Substring(0, 2) = "*.") Then
            If Not (sExt.Substring(0, 1) = ".") Then
                sExt = "*." & sExt
            Else : sExt = "*" & sExt
            End If
        End If
        'Check incoming log folder path exists, if not create it.
        If Not Directory.Exists(sFolderName) Then
            Directory.CreateDirectory(sFolderName)
        End If
        ' GetFiles returns an array before the loop starts, so a log file created by a Message
        ' call during the loop isn't part of this pass.
        For Each sFile In Directory.GetFiles(sFolderName, sExt)
            'Get file information.
            fiFile = New IO.FileInfo(sFile)
            'Get file creation date.
            If fiFile.CreationTime < nowCutOff Then
                sNewFolderName = sFolderName & "\" & fiFile.CreationTime.ToString("MMMM yyyy") & "\"
                If Not Directory.Exists(sNewFolderName) Then
                    Directory.CreateDirectory(sNewFolderName)
                End If
                'Move files to old folder from current.
                'Can't overwrite, but will throw exception.
                fiFile.MoveTo(sNewFolderName & fiFile.Name)
                ' Without a message object the moves happen silently; from the constructor each
                ' move is written to the list and, since logging is on, to today's log.
                If Not objMessage Is Nothing Then
                    objMessage.Message("Moved: " & fiFile.Name & " to: " & sNewFolderName)
                End If
            End If
        Next
    End Sub

#End Region

End Class
