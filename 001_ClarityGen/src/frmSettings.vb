' A settings dialog: on Load it fills the text boxes from the stored values, lets the user edit
' them or pick paths with folder and file browsers, and writes them back through
' SaveSettingsToFile. Whenever the job path, prefix, date format or version format changes,
' lblProject is recomputed as a preview of the project file name. The Save button saves, marks the
' form saved and closes it. Any other close asks whether to save first. Validating handlers stop
' focus leaving the numeric boxes until each holds a whole number at or above its minimum.
Option Strict Off
Option Explicit On

Public Class frmSettings
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Set to True only by the Save button, just before closing, so the Closed handler knows not to
	''' ask again. Every other way of closing leaves it False, and the user is then prompted.
	''' </summary>
	Friend bSaved As Boolean
	
	Public Sub New()
		MyBase.New()
		
		' Starts out unsaved, so closing by any route other than Save offers to save.
		bSaved = False
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		
	End Sub
	
       Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
           ' Closing from here still raises Closed, so the user is still asked whether to save,
           ' because bSaved is False.
           Me.Close()
       End Sub

       Private Sub SaveSettings()
           ' Passes eleven values in this order. Start page, increment and port are converted from
           ' text here. Their Validating handlers keep those boxes to whole numbers before focus
           ' can leave them.
           SaveSettingsToFile(Me.txtExcelPath.Text, Me.txtClarityPath.Text, Me.txtTemplateFile.Text, Me.txtJobPrefix.Text, Me.txtJobDateFormat.Text, Me.txtJobVersionFormat.Text, Integer.Parse(Me.txtStartPage.Text), Integer.Parse(Me.txtPageIncrement.Text), Me.txtHostname.Text, Integer.Parse(Me.txtPortNo.Text), Me.txtExcelTemplateSettings.Text)
       End Sub
       Private Sub CheckClose()
           Dim iResult As DialogResult
           ' Test if should save settings
           iResult = MessageBox.Show("Do you want to save settings?", "Save settings?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
           If iResult = DialogResult.Yes Then
               SaveSettings()
           End If
       End Sub
       Private Sub frmSettings_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
           If Not bSaved Then
               CheckClose()
           End If
           ' Clears the shared frmS reference once this form has closed.
           frmS = Nothing
       End Sub
       Private Sub LoadSettings()
           Me.txtExcelPath.Text = sGetDefaultExcelPath()
           Me.txtClarityPath.Text = sGetDefaultClarityJobPath()
           Me.txtTemplateFile.Text = sGetTemplateFile()
           Me.txtJobPrefix.Text = sGetJobPrefix()
           Me.txtJobDateFormat.Text = sGetJobDateFormat()
           Me.txtJobVersionFormat.Text = sGetJobVersionFormat()
           Me.txtStartPage.Text = CStr(iGetFirstPage())
           Me.txtPageIncrement.Text = CStr(iGetPageIncrement())
           Me.txtHostname.Text = sGetHostName()
           Me.txtPortNo.Text = CStr(iGetPortNo())
           Me.txtExcelTemplateSettings.Text = sGetExcelTemplateSettings()
           ' The preview always uses 1 as the fourth argument, here and in the other two places
           ' that recompute lblProject.
           Me.lblProject.Text = sCalcProjectFile(Me.txtClarityPath.Text, Me.txtJobPrefix.Text, Me.txtJobDateFormat.Text, 1, Me.txtJobVersionFormat.Text)
       End Sub
       Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
           SaveSettings()
           ' Must be set before Close, because Close raises the Closed handler, which tests this
           ' flag.
           bSaved = True
           Me.Close()
       End Sub
       Private Sub cmdBrowseExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseExcel.Click
           Dim bfDlg As New BrowseForFolder.BrowseForFoldersDialog
           bfDlg.Description = "Select default Excel Path"
           If bfDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
               Me.txtExcelPath.Text = bfDlg.Path
           End If
       End Sub
       Private Sub cmdBrowseClarity_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseClarity.Click
           Dim bfDlg As New BrowseForFolder.BrowseForFoldersDialog
           bfDlg.Description = "Select default Clarity Job Path"
           If bfDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
               Me.txtClarityPath.Text = bfDlg.Path
               ' Setting Text from code does not raise Validated, so the preview is recomputed
               ' here by hand.
               Me.lblProject.Text = sCalcProjectFile(Me.txtClarityPath.Text, Me.txtJobPrefix.Text, Me.txtJobDateFormat.Text, 1, Me.txtJobVersionFormat.Text)
           End If
       End Sub
       Private Sub frmSettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
           LoadSettings()
       End Sub
       Private Sub cmdBrowseTemplate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseTemplate.Click
           ' Set the Initial Directory and Filter property values
           OpenFileDialog1.InitialDirectory = Me.txtClarityPath.Text
           OpenFileDialog1.Filter = "Clarity files (*.ppj)|*.ppj|All files (*.*)|*.*"
           OpenFileDialog1.FilterIndex = 0
           OpenFileDialog1.Title = "Select Clarity Template file"
           ' Allow only one file to be opened 
           OpenFileDialog1.Multiselect = False
           If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
               Me.txtTemplateFile.Text = OpenFileDialog1.FileName
           End If

       End Sub
       ''' <summary>
       ''' One handler serves all four inputs of the project name. It runs when focus leaves any of
       ''' them with valid input.
       ''' </summary>
       Private Sub Project_Validated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtJobVersionFormat.Validated, txtJobDateFormat.Validated, txtClarityPath.Validated, txtJobPrefix.Validated
           Me.lblProject.Text = sCalcProjectFile(Me.txtClarityPath.Text, Me.txtJobPrefix.Text, Me.txtJobDateFormat.Text, 1, Me.txtJobVersionFormat.Text)
       End Sub

       Private Sub txtStartPage_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtStartPage.Validating
           Dim iStartPage As Integer
           ' Setting Cancel keeps focus in the box until the text parses as an Integer; for
           ' example, "12a" or "1.5" are rejected.
           If Not Integer.TryParse(txtStartPage.Text, iStartPage) Then
               MessageBox.Show("Start Page Number must be a whole number", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
               eventArgs.Cancel = True
           Else
               ' For example, 99 is rejected and 100 is accepted.
               If iStartPage < 100 Then
                   MessageBox.Show("Start Page Number must be 100 or greater", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
                   eventArgs.Cancel = True
               End If
           End If
       End Sub

       Private Sub txtPageIncrement_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPageIncrement.Validating
           Dim iPageIncrement As Integer
           If Not Integer.TryParse(txtPageIncrement.Text, iPageIncrement) Then
               MessageBox.Show("Page Increment must be a whole number", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
               eventArgs.Cancel = True
           Else
               ' For example, 5 is rejected and 10 is accepted.
               If iPageIncrement < 10 Then
                   MessageBox.Show("Page Increment must be 10 or greater", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
                   eventArgs.Cancel = True
               End If
           End If
       End Sub

       Private Sub txtPortNo_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtPortNo.Validating
           Dim iPortNo As Integer
           If Not Integer.TryParse(txtPortNo.Text, iPortNo) Then
               MessageBox.Show("Port Number must be a whole number", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
               eventArgs.Cancel = True
           Else
               ' Zero and negative values are rejected. No upper limit is checked here, so any
               ' positive Integer passes.
               If iPortNo < 1 Then
                   MessageBox.Show("Port Number must be 1 or greater", "Problem", MessageBoxButtons.OK, MessageBoxIcon.Information)
                   eventArgs.Cancel = True
               End If
           End If
       End Sub

       Private Sub cmdBrowseSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowseSettings.Click
           ' Set the Initial Directory and Filter property values
           OpenFileDialog1.InitialDirectory = Application.StartupPath
           OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
           OpenFileDialog1.FilterIndex = 0
           OpenFileDialog1.Title = "Select Excel Template Settings file"
           ' Allow only one file to be opened 
           OpenFileDialog1.Multiselect = False
           If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
               ' Only the chosen path goes into the text box. The file is not opened here, and the
               ' path reaches storage only when the settings are saved.
               Me.txtExcelTemplateSettings.Text = OpenFileDialog1.FileName
           End If

       End Sub
   End Class
