Partial Class frmSettings
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
               If Not components Is Nothing Then
                   components.Dispose()
               End If
           End If
		MyBase.Dispose(Disposing)
	End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
           Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSettings))
           Me.txtExcelPath = New System.Windows.Forms.TextBox
           Me.Label1 = New System.Windows.Forms.Label
           Me.Label2 = New System.Windows.Forms.Label
           Me.txtClarityPath = New System.Windows.Forms.TextBox
           Me.cmdBrowseExcel = New System.Windows.Forms.Button
           Me.cmdBrowseClarity = New System.Windows.Forms.Button
           Me.cmdSave = New System.Windows.Forms.Button
           Me.cmdCancel = New System.Windows.Forms.Button
           Me.cmdBrowseTemplate = New System.Windows.Forms.Button
           Me.Label3 = New System.Windows.Forms.Label
           Me.txtTemplateFile = New System.Windows.Forms.TextBox
           Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
           Me.Label4 = New System.Windows.Forms.Label
           Me.txtJobPrefix = New System.Windows.Forms.TextBox
           Me.Label5 = New System.Windows.Forms.Label
           Me.txtJobDateFormat = New System.Windows.Forms.TextBox
           Me.Label6 = New System.Windows.Forms.Label
           Me.txtJobVersionFormat = New System.Windows.Forms.TextBox
           Me.lblProject = New System.Windows.Forms.Label
           Me.Label7 = New System.Windows.Forms.Label
           Me.txtPageIncrement = New System.Windows.Forms.TextBox
           Me.Label8 = New System.Windows.Forms.Label
           Me.txtStartPage = New System.Windows.Forms.TextBox
           Me.Label9 = New System.Windows.Forms.Label
           Me.txtPortNo = New System.Windows.Forms.TextBox
           Me.Label10 = New System.Windows.Forms.Label
           Me.txtHostname = New System.Windows.Forms.TextBox
           Me.cmdBrowseSettings = New System.Windows.Forms.Button
           Me.Label11 = New System.Windows.Forms.Label
           Me.txtExcelTemplateSettings = New System.Windows.Forms.TextBox
           Me.SuspendLayout()
           '
           'txtExcelPath
           '
           Me.txtExcelPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtExcelPath.Location = New System.Drawing.Point(16, 40)
           Me.txtExcelPath.Name = "txtExcelPath"
           Me.txtExcelPath.Size = New System.Drawing.Size(544, 20)
           Me.txtExcelPath.TabIndex = 0
           Me.txtExcelPath.Text = ""
           '
           'Label1
           '
           Me.Label1.Location = New System.Drawing.Point(16, 16)
           Me.Label1.Name = "Label1"
           Me.Label1.Size = New System.Drawing.Size(100, 16)
           Me.Label1.TabIndex = 1
           Me.Label1.Text = "Default Excel Path"
           '
           'Label2
           '
           Me.Label2.Location = New System.Drawing.Point(16, 72)
           Me.Label2.Name = "Label2"
           Me.Label2.Size = New System.Drawing.Size(136, 16)
           Me.Label2.TabIndex = 3
           Me.Label2.Text = "Default Clarity Job Path"
           '
           'txtClarityPath
           '
           Me.txtClarityPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtClarityPath.Location = New System.Drawing.Point(16, 96)
           Me.txtClarityPath.Name = "txtClarityPath"
           Me.txtClarityPath.Size = New System.Drawing.Size(544, 20)
           Me.txtClarityPath.TabIndex = 2
           Me.txtClarityPath.Text = ""
           '
           'cmdBrowseExcel
           '
           Me.cmdBrowseExcel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.cmdBrowseExcel.Location = New System.Drawing.Point(568, 40)
           Me.cmdBrowseExcel.Name = "cmdBrowseExcel"
           Me.cmdBrowseExcel.Size = New System.Drawing.Size(67, 23)
           Me.cmdBrowseExcel.TabIndex = 1
           Me.cmdBrowseExcel.Text = "Browse..."
           '
           'cmdBrowseClarity
           '
           Me.cmdBrowseClarity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.cmdBrowseClarity.Location = New System.Drawing.Point(568, 96)
           Me.cmdBrowseClarity.Name = "cmdBrowseClarity"
           Me.cmdBrowseClarity.Size = New System.Drawing.Size(67, 23)
           Me.cmdBrowseClarity.TabIndex = 3
           Me.cmdBrowseClarity.Text = "Browse..."
           '
           'cmdSave
           '
           Me.cmdSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.cmdSave.Location = New System.Drawing.Point(472, 408)
           Me.cmdSave.Name = "cmdSave"
           Me.cmdSave.TabIndex = 13
           Me.cmdSave.Text = "Save"
           '
           'cmdCancel
           '
           Me.cmdCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
           Me.cmdCancel.Location = New System.Drawing.Point(560, 408)
           Me.cmdCancel.Name = "cmdCancel"
           Me.cmdCancel.TabIndex = 14
           Me.cmdCancel.Text = "Cancel"
           '
           'cmdBrowseTemplate
           '
           Me.cmdBrowseTemplate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.cmdBrowseTemplate.Location = New System.Drawing.Point(568, 152)
           Me.cmdBrowseTemplate.Name = "cmdBrowseTemplate"
           Me.cmdBrowseTemplate.Size = New System.Drawing.Size(67, 23)
           Me.cmdBrowseTemplate.TabIndex = 5
           Me.cmdBrowseTemplate.Text = "Browse..."
           '
           'Label3
           '
           Me.Label3.Location = New System.Drawing.Point(16, 128)
           Me.Label3.Name = "Label3"
           Me.Label3.Size = New System.Drawing.Size(136, 16)
           Me.Label3.TabIndex = 9
           Me.Label3.Text = "Clarity Template File"
           '
           'txtTemplateFile
           '
           Me.txtTemplateFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtTemplateFile.Location = New System.Drawing.Point(16, 152)
           Me.txtTemplateFile.Name = "txtTemplateFile"
           Me.txtTemplateFile.Size = New System.Drawing.Size(544, 20)
           Me.txtTemplateFile.TabIndex = 4
           Me.txtTemplateFile.Text = ""
           '
           'Label4
           '
           Me.Label4.Location = New System.Drawing.Point(16, 240)
           Me.Label4.Name = "Label4"
           Me.Label4.Size = New System.Drawing.Size(136, 16)
           Me.Label4.TabIndex = 12
           Me.Label4.Text = "Job Prefix"
           '
           'txtJobPrefix
           '
           Me.txtJobPrefix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtJobPrefix.Location = New System.Drawing.Point(16, 264)
           Me.txtJobPrefix.Name = "txtJobPrefix"
           Me.txtJobPrefix.Size = New System.Drawing.Size(176, 20)
           Me.txtJobPrefix.TabIndex = 6
           Me.txtJobPrefix.Text = ""
           '
           'Label5
           '
           Me.Label5.Location = New System.Drawing.Point(200, 240)
           Me.Label5.Name = "Label5"
           Me.Label5.Size = New System.Drawing.Size(136, 16)
           Me.Label5.TabIndex = 14
           Me.Label5.Text = "Job Date Format"
           '
           'txtJobDateFormat
           '
           Me.txtJobDateFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtJobDateFormat.Location = New System.Drawing.Point(200, 264)
           Me.txtJobDateFormat.Name = "txtJobDateFormat"
           Me.txtJobDateFormat.Size = New System.Drawing.Size(176, 20)
           Me.txtJobDateFormat.TabIndex = 7
           Me.txtJobDateFormat.Text = ""
           '
           'Label6
           '
           Me.Label6.Location = New System.Drawing.Point(384, 240)
           Me.Label6.Name = "Label6"
           Me.Label6.Size = New System.Drawing.Size(136, 16)
           Me.Label6.TabIndex = 16
           Me.Label6.Text = "Job Version Format"
           '
           'txtJobVersionFormat
           '
           Me.txtJobVersionFormat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtJobVersionFormat.Location = New System.Drawing.Point(384, 264)
           Me.txtJobVersionFormat.Name = "txtJobVersionFormat"
           Me.txtJobVersionFormat.Size = New System.Drawing.Size(176, 20)
           Me.txtJobVersionFormat.TabIndex = 8
           Me.txtJobVersionFormat.Text = ""
           '
           'lblProject
           '
           Me.lblProject.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
           Me.lblProject.Location = New System.Drawing.Point(16, 296)
           Me.lblProject.Name = "lblProject"
           Me.lblProject.Size = New System.Drawing.Size(544, 20)
           Me.lblProject.TabIndex = 17
           Me.lblProject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
           '
           'Label7
           '
           Me.Label7.Location = New System.Drawing.Point(200, 328)
           Me.Label7.Name = "Label7"
           Me.Label7.Size = New System.Drawing.Size(136, 16)
           Me.Label7.TabIndex = 21
           Me.Label7.Text = "Page Increment"
           '
           'txtPageIncrement
           '
           Me.txtPageIncrement.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtPageIncrement.Location = New System.Drawing.Point(200, 352)
           Me.txtPageIncrement.Name = "txtPageIncrement"
           Me.txtPageIncrement.Size = New System.Drawing.Size(176, 20)
           Me.txtPageIncrement.TabIndex = 10
           Me.txtPageIncrement.Text = ""
           '
           'Label8
           '
           Me.Label8.Location = New System.Drawing.Point(16, 328)
           Me.Label8.Name = "Label8"
           Me.Label8.Size = New System.Drawing.Size(136, 16)
           Me.Label8.TabIndex = 19
           Me.Label8.Text = "Start Page Number"
           '
           'txtStartPage
           '
           Me.txtStartPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtStartPage.Location = New System.Drawing.Point(16, 352)
           Me.txtStartPage.Name = "txtStartPage"
           Me.txtStartPage.Size = New System.Drawing.Size(176, 20)
           Me.txtStartPage.TabIndex = 9
           Me.txtStartPage.Text = ""
           '
           'Label9
           '
           Me.Label9.Location = New System.Drawing.Point(200, 384)
           Me.Label9.Name = "Label9"
           Me.Label9.Size = New System.Drawing.Size(136, 16)
           Me.Label9.TabIndex = 25
           Me.Label9.Text = "Clarity Port Number"
           '
           'txtPortNo
           '
           Me.txtPortNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtPortNo.Location = New System.Drawing.Point(200, 408)
           Me.txtPortNo.Name = "txtPortNo"
           Me.txtPortNo.Size = New System.Drawing.Size(176, 20)
           Me.txtPortNo.TabIndex = 12
           Me.txtPortNo.Text = ""
           '
           'Label10
           '
           Me.Label10.Location = New System.Drawing.Point(16, 384)
           Me.Label10.Name = "Label10"
           Me.Label10.Size = New System.Drawing.Size(136, 16)
           Me.Label10.TabIndex = 23
           Me.Label10.Text = "Clarity Hostname"
           '
           'txtHostname
           '
           Me.txtHostname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtHostname.Location = New System.Drawing.Point(16, 408)
           Me.txtHostname.Name = "txtHostname"
           Me.txtHostname.Size = New System.Drawing.Size(176, 20)
           Me.txtHostname.TabIndex = 11
           Me.txtHostname.Text = ""
           '
           'cmdBrowseSettings
           '
           Me.cmdBrowseSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.cmdBrowseSettings.Location = New System.Drawing.Point(568, 208)
           Me.cmdBrowseSettings.Name = "cmdBrowseSettings"
           Me.cmdBrowseSettings.Size = New System.Drawing.Size(67, 23)
           Me.cmdBrowseSettings.TabIndex = 27
           Me.cmdBrowseSettings.Text = "Browse..."
           '
           'Label11
           '
           Me.Label11.Location = New System.Drawing.Point(16, 184)
           Me.Label11.Name = "Label11"
           Me.Label11.Size = New System.Drawing.Size(168, 16)
           Me.Label11.TabIndex = 28
           Me.Label11.Text = "Excel Template Settings File"
           '
           'txtExcelTemplateSettings
           '
           Me.txtExcelTemplateSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                       Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
           Me.txtExcelTemplateSettings.Location = New System.Drawing.Point(16, 208)
           Me.txtExcelTemplateSettings.Name = "txtExcelTemplateSettings"
           Me.txtExcelTemplateSettings.Size = New System.Drawing.Size(544, 20)
           Me.txtExcelTemplateSettings.TabIndex = 26
           Me.txtExcelTemplateSettings.Text = ""
           '
           'frmSettings
           '
           Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
           Me.CancelButton = Me.cmdCancel
           Me.ClientSize = New System.Drawing.Size(656, 454)
           Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdBrowseSettings, Me.Label11, Me.txtExcelTemplateSettings, Me.Label9, Me.txtPortNo, Me.Label10, Me.txtHostname, Me.Label7, Me.txtPageIncrement, Me.Label8, Me.txtStartPage, Me.lblProject, Me.Label6, Me.txtJobVersionFormat, Me.Label5, Me.txtJobDateFormat, Me.Label4, Me.txtJobPrefix, Me.cmdBrowseTemplate, Me.Label3, Me.txtTemplateFile, Me.cmdCancel, Me.cmdSave, Me.cmdBrowseClarity, Me.cmdBrowseExcel, Me.Label2, Me.txtClarityPath, Me.Label1, Me.txtExcelPath})
           Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
           Me.Name = "frmSettings"
           Me.Text = "Settings"
           Me.ResumeLayout(False)

       End Sub

       Friend WithEvents Label6 As System.Windows.Forms.Label
       Friend WithEvents Label1 As System.Windows.Forms.Label
       Friend WithEvents txtExcelPath As System.Windows.Forms.TextBox
       Friend WithEvents cmdBrowseSettings As System.Windows.Forms.Button
       Friend WithEvents Label2 As System.Windows.Forms.Label
       Friend WithEvents txtClarityPath As System.Windows.Forms.TextBox
       Friend WithEvents cmdBrowseExcel As System.Windows.Forms.Button
       Friend WithEvents Label11 As System.Windows.Forms.Label
       Friend WithEvents cmdBrowseClarity As System.Windows.Forms.Button
       Friend WithEvents cmdSave As System.Windows.Forms.Button
       Friend WithEvents cmdCancel As System.Windows.Forms.Button
       Friend WithEvents Label3 As System.Windows.Forms.Label
       Friend WithEvents txtHostname As System.Windows.Forms.TextBox
       Friend WithEvents cmdBrowseTemplate As System.Windows.Forms.Button
       Friend WithEvents txtTemplateFile As System.Windows.Forms.TextBox
       Friend WithEvents txtExcelTemplateSettings As System.Windows.Forms.TextBox
       Friend WithEvents Label4 As System.Windows.Forms.Label
       Friend WithEvents txtJobPrefix As System.Windows.Forms.TextBox
       Friend WithEvents Label10 As System.Windows.Forms.Label
       Friend WithEvents Label5 As System.Windows.Forms.Label
       Friend WithEvents txtJobDateFormat As System.Windows.Forms.TextBox
       Friend WithEvents txtJobVersionFormat As System.Windows.Forms.TextBox
       Friend WithEvents lblProject As System.Windows.Forms.Label
       Friend WithEvents Label7 As System.Windows.Forms.Label
       Friend WithEvents Label8 As System.Windows.Forms.Label
       Friend WithEvents txtPageIncrement As System.Windows.Forms.TextBox
       Friend WithEvents txtStartPage As System.Windows.Forms.TextBox
       Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
       Friend WithEvents Label9 As System.Windows.Forms.Label
       Friend WithEvents txtPortNo As System.Windows.Forms.TextBox
   End Class
