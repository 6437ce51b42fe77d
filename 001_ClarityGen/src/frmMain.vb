Imports System.IO

Imports CLARITYCOMLib

Partial Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' Set up the frmSettings - settings form
        If frmS Is Nothing Then
            frmS = New frmSettings
        End If
        frmS.Show()

    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        OpenExcel()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ReadExcel()
    End Sub

    Private Sub ReadExcel()
        Cursor.Current = Cursors.WaitCursor

        Dim bDone As Boolean
        Dim mEndCredit As EndCredit
        Dim mMessage As MiveTiaMessage
        Dim tTemplates As TemplateData
        Dim sTemplateSettingsFile As String

        ' Checked again here because the file may have been moved since it was picked.
        If File.Exists(lblFileName.Text) Then
            ' Excel file does exist - so assume it is an MiveTia Excel Day Sheet
            ' Load the Excel Day Sheet
            mMessage = New MiveTiaMessage(lstMessage, True, True, True, 0)
            ' The date and separator are written without a time prefix. Time stamps are switched
            ' back on for every later message.
            mMessage.OutputTime = False
            mMessage.Message(Now.ToLongDateString)
            mMessage.Message("=======================")
            mMessage.OutputTime = True
            mMessage.Message("Loading data from spreadsheet")
            mMessage.Message(lblFileName.Text)
            mEndCredit = New EndCredit(lblFileName.Text, bDone, mMessage)
            ' Stops before connecting to Clarity, so a sheet that failed to load never produces a
            ' job.
            If Not bDone Then
                ' The Excel file was not loaded correctly
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        Else
            ' The Excel file does not exist - message the user
            MessageBox.Show("The Excel file does not exist. " & _
               "Please enter another filename.", "File does not exist", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' Load the Excel Template settings file
        mMessage.Message("Loading template details")
        sTemplateSettingsFile = sGetExcelTemplateSettings()
        If File.Exists(sTemplateSettingsFile) Then
            tTemplates = New TemplateData(sTemplateSettingsFile, bDone, mMessage)
            If Not bDone Then
                ' Load of the Excel template settings file was not
                ' ok - just quit without doing anything.
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
        Else
            mMessage.Message("The Excel Template settings file does not exist.")
            mMessage.Message("This application expects to find the following file, but it is not present:")
            mMessage.Message(sTemplateSettingsFile)
            MessageBox.Show("The Excel Template settings file does not exist. " & _
               "This application expects to find the following file, " & _
               "but it is not present:" & Environment.NewLine & sTemplateSettingsFile, _
                "File does not exist", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        CreateClarityJob(mEndCredit, tTemplates, mMessage)
        Cursor.Current = Cursors.Default


    End Sub

    Private Sub CreateClarityJob(ByVal ECI As EndCredit, _
       ByVal Templates As TemplateData, ByVal mMessage As MiveTiaMessage)
        Dim uECI As ECI_Def
        Dim uECIData As ECI_Data
        Dim iECI, iNewPageNo, iPageWait As Integer
        Dim iTmp1, iPage, iTemplate As Integer

        Dim objClarity As New ClarityXML10Class
        Dim objFields As New ClarityFields10Class
        Dim pDef As Pages
        Dim sDefTrig, sPageName As String
        Dim sNew As String
        Dim iStopAtTime As Integer

        ' On failure ConnectToClarity has already logged and shown the problem, and no job file is
        ' created.
        If Not ConnectToClarity(objClarity, mMessage) Then
            ' Could not connect to Clarity.
            Exit Sub
        End If

        ' OK - Here we begin to do someting
        iECI = 1 ' Which file Nummer are we going to write?
        sNew = sCalcProjectFile(sGetDefaultClarityJobPath, sGetJobPrefix, sGetJobDateFormat, iECI, sGetJobVersionFormat)
        ' Counts up from 1 until the numbered job file does not exist yet, so an earlier job is
        ' never overwritten. If numbers 1 and 2 are already on disk, number 3 is used.
        Do Until Not (File.Exists(sNew))
            iECI = iECI + 1
            sNew = sCalcProjectFile(sGetDefaultClarityJobPath, sGetJobPrefix, sGetJobDateFormat, iECI, sGetJobVersionFormat)
        Loop

        ' The template job is loaded and first saved under sNew. The pages below are then added to
        ' that loaded job. If either step fails, LoadClarityJob has logged which, and no pages are
        ' made.
        If Not LoadClarityJob(objClarity, sNew, mMessage) Then
            objClarity.Disconnect()
            Exit Sub
        End If

        ' Now, loop through the events (ECI array)
        iStopAtTime = ECI.Count
        ProgressBar1.Minimum = 0
        ' Value runs from 0 to Count - 1 and is reset to 0 at the end, so the bar never shows
        ' full.
        ProgressBar1.Maximum = iStopAtTime

        For iECI = 0 To iStopAtTime - 1
            ProgressBar1.Value = iECI

            ' Each event starts its pages at the first page plus its index times the increment,
            ' and its template pages take the numbers that follow. With a first page of 100 and an
            ' increment of 10, event 2 starts at 120 and a three-page template uses 120 to 122.
            ' The increment must be at least the largest page count of any event, or events
            ' overwrite each other's page numbers.
            iNewPageNo = iGetFirstPage() + iECI * iGetPageIncrement()
            uECI = ECI.ECI(iECI)
            uECIData = ECI.ECIData(iECI)

            ' Get the relevant page, and the related fields
            pDef = Templates.GetPages(uECI)

            ' Go through all the individual pages for a particular event
            For iTmp1 = 0 To pDef.Count - 1
                iPage = iNewPageNo + iTmp1
                ' Name is the event name, its AFD display and the 1-based page within the event,
                ' so the second page of an event ends in "(2)".
                sPageName = uECI.Name & " " & sAFDDisplay(uECI.AFD) & " (" & CStr(iTmp1 + 1) & ")"
                objFields = objCreateFields(pDef.Page(iTmp1), uECIData, Templates)
                Call objClarity.CreatePageFromTemplate(iPage, pDef.Page(iTmp1), objFields, True)
                iTemplate = pDef.Page(iTmp1)

                Call objClarity.SetPageName(iPage, sPageName)
                ' Wait decides how Dur is read: True means a time, False means a number of cycles.
                If pDef.Wait(iTmp1) Then
                    ' Wait for a certain amount of time
                    Call objClarity.SetPageTrigger(iPage, PageWaitMode.cxTime, pDef.Dur(iTmp1))
                Else
                    ' Wait for a certain amount of cycles
                    Call objClarity.SetPageTrigger(iPage, PageWaitMode.cxCycles, pDef.Dur(iTmp1))
                End If
                Call objClarity.AskPageTrigger(iPage, iPageWait, sDefTrig)
                mMessage.Message("Created Page: " & iPage.ToString & " - " & sPageName)
            Next
        Next
        ' The final page goes one number after the last page created. It reuses the last template,
        ' the fields and the AFD of the last event. With no events, iPage and iTemplate are still
        ' 0, so this becomes page 1 from template 0.
        iPage = iPage + 1
        sPageName = "Final Page " & sAFDDisplay(uECI.AFD)
        Call objClarity.CreatePageFromTemplate(iPage, iTemplate, objFields, True)
        Call objClarity.SetPageName(iPage, sPageName)
        ' A zero time trigger on the closing page.
        Call objClarity.SetPageTrigger(iPage, PageWaitMode.cxTime, "00:00")
        Call objClarity.AskPageTrigger(iPage, iPageWait, sDefTrig)
        mMessage.Message("Created Page: " & iPage.ToString & " - " & sPageName)

        ' Saves only after every event page and the final page exist.
        Call objClarity.SaveJob("", "")

        objFields = Nothing
        ProgressBar1.Value = 0
        mMessage.Message("Job created")

        objClarity.Disconnect()
        objClarity = Nothing
    End Sub

    Private Function ConnectToClarity(ByVal objClarity As ClarityXML10, _
    ByVal mMessage As MiveTiaMessage) As Boolean
        Dim iTmp As Integer

        objClarity.Hostname = sGetHostName()
        objClarity.PortNumber = iGetPortNo()
        ' Only a return of 0 counts as connected.
        iTmp = objClarity.Connect
        If iTmp = 0 Then
            mMessage.Message("Connected to Clarity")
            mMessage.Message("Hostname: " & sGetHostName())
            mMessage.Message("Port Number: " & iGetPortNo().ToString)
            Return True
        Else
            mMessage.Message("Problem Connecting to Clarity. " & _
               "Is the Clarity Socket Server running and connected?")
            mMessage.Message("Hostname: " & sGetHostName())
            mMessage.Message("Port Number: " & iGetPortNo().ToString)
            MessageBox.Show("Problem Connecting to Clarity. " & _
               "Is the Clarity Socket Server running and connected?", "Problem connecting to Clarity", _
               MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

    End Function

    Private Function LoadClarityJob(ByVal objClarity As ClarityXML10, _
        ByVal sFileName As String, ByVal mMessage As MiveTiaMessage) As Boolean

        Dim iTmp As Integer
        Dim iTries As Integer
        Dim iMaxTries As Integer = 10
        Dim sTemplateFile As String

        ' Load the clarity template file
        sTemplateFile = sGetTemplateFile()
        iTries = 0
        iTmp = objClarity.LoadJob(sTemplateFile, "", True)
        ' Retries up to iMaxTries more times after the first call. Only a result of 0 counts as
        ' success.
        Do Until (iTmp = 0) Or (iTries >= iMaxTries)
            iTmp = objClarity.LoadJob(sTemplateFile, "", True)
            iTries = iTries + 1
        Loop
        If iTmp <> 0 Then
            mMessage.Message("Could not load template file")
            Return False
        End If

        ' Save the clarity template file to the appropriate 'new' filename
        iTmp = objClarity.SaveJob(sFileName, "")
        iTries = 0
        Do Until (iTmp = 0) Or (iTries >= iMaxTries)
            iTmp = objClarity.SaveJob(sFileName, "")
            iTries = iTries + 1
        Loop
        If iTmp <> 0 Then
            mMessage.Message("Could not save job")
            Return False
        Else
            mMessage.Message("Clarity File created.")
            mMessage.Message("Filename: " & sFileName)
            mMessage.Message("Template Filename: " & sTemplateFile)
            Return True
        End If
    End Function

    Private Function objCreateFields(ByVal iTemplate As Integer, _
       ByVal data As ECI_Data, ByVal Templates As TemplateData) As ClarityFields10
        Dim iDef As Integer

        Dim objFields10 As New ClarityFields10Class
        Dim uField As ECI_Fields

        ' If Fields returns Nothing, an empty field set is returned and the page is built with no
        ' fields.
        uField = Templates.Fields(iTemplate, data)

        If Not uField Is Nothing Then
            ' Field indexes start at 1, so element 0 is never sent. Only enabled fields are added,
            ' keyed by their index.
            For iDef = 1 To uField.Field.GetUpperBound(0)
                ' The field has been enabled...
                If uField.Enabled(iDef) Then
                    objFields10.Add(iDef, uField.Field(iDef))
                End If
            Next
        End If
        Return (objFields10)
    End Function

    Private Sub cmdGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerate.Click
        ReadExcel()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Just end the whole thing...?
        Me.Close()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        Me.Close()
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Convert the white background to transparent
        Dim uBit As New System.Drawing.Bitmap(cmdOpen.Image)
        uBit.MakeTransparent(System.Drawing.Color.White)
        cmdOpen.Image = uBit

        ' Setup the help file
        HelpProvider1.HelpNamespace = Application.StartupPath & _
           "\ClarityGen.chm"
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TableOfContents)
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        MessageBox.Show("MiveTia2 ClarityGen" & Environment.NewLine & _
           "Version: " & sVersionString(), "MiveTia2", _
           MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Friend Function sVersionString() As String
        Dim uThis As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Return uThis.GetName.Version.ToString()
    End Function

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        OpenExcel()
    End Sub

    Private Sub OpenExcel()
        ' Load the Excel file information
        OpenFileDialog1.InitialDirectory = sGetDefaultExcelPath()
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 0
        OpenFileDialog1.Title = "Select Excel file"
        OpenFileDialog1.Multiselect = False
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Load the file, and see if the file actually
            ' exists...
            lblFileName.Text = OpenFileDialog1.FileName
            ' Generate stays disabled until a file has been chosen once.
            cmdGenerate.Enabled = True
        End If

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        ' Help file...
        Help.ShowHelp(Label1, Application.StartupPath & _
           "\ClarityGen.chm")
    End Sub
End Class
