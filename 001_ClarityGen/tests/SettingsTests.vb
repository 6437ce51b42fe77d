''' <summary>
''' Checks three things: settings written by SaveSettingsToFile come back through the sGet and iGet
''' readers, the settings form's number boxes refuse bad values, and sCalcProjectFile builds a job
''' file name. The tests write Settings.xml into the shared program folder, so they run one at a
''' time in the "Program folder" collection.
''' </summary>
<Collection("Program folder")>
Public Class SettingsTests

    <Fact>
    Public Sub SavedSettingsAreReadBack()
        ' SaveSettingsToFile needs an existing settings root with one empty row to fill, as
        ' WriteSettings also provides.
        File.WriteAllText(Application.StartupPath & "/Settings.xml", "<settings><ClarityGen_Settings /></settings>")

        SaveSettingsToFile("/excel", "/jobs", "/jobs/t.ppj", "CG", "ddMMyy", "000", 200, 20, "clarity1", 6100, "/excel/settings.xls")

        Assert.Equal({"/excel", "/jobs", "/jobs/t.ppj", "CG", "ddMMyy", "000", "clarity1", "/excel/settings.xls"}, _
                     {sGetDefaultExcelPath(), sGetDefaultClarityJobPath(), sGetTemplateFile(), sGetJobPrefix(), sGetJobDateFormat(), _
                      sGetJobVersionFormat(), sGetHostName(), sGetExcelTemplateSettings()})
        Assert.Equal({200, 20, 6100}, {iGetFirstPage(), iGetPageIncrement(), iGetPortNo()})
    End Sub

    <Fact>
    Public Sub ANumberBoxRefusesADecimalOrOverLargeNumberAndKeepsTheFocus()
        ProgramFolder.WriteSettings(ProgramFolder.NewFolder())
        Using boxes As New MessageBoxes
            Dim frmMain As New frmMain
            frmMain.MenuItem7.PerformClick()
            Dim frm As frmSettings = frmS
            For Each box As TextBox In {frm.txtStartPage, frm.txtPageIncrement, frm.txtPortNo}
                Dim sValid As String = box.Text
                frm.ActiveControl = box
                ' Page increment gets 11 digits, beyond Integer's 2147483647; start page and port
                ' get a decimal.
                box.Text = If(box Is frm.txtPageIncrement, "99999999999", "1.5")

                ' Moving focus away triggers the check; each refusal shows a "Problem" box, which
                ' MessageBoxes closes, and focus must stay on the box.
                frm.ActiveControl = frm.txtHostname

                Assert.Same(box, frm.ActiveControl)
                box.Text = sValid
            Next
            Assert.Equal({"Problem", "Problem", "Problem"}, boxes.Titles)
            frm.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub TheJobFileNameIsBuiltFromItsParts()
        ' With 7 and pattern "_00" the version part is "_07", and folder and name are joined with
        ' a backslash.
        Assert.Equal("/jobs\CG" & Now.ToString("yyyyMMdd") & "_07.ppj", sCalcProjectFile("/jobs", "CG", "yyyyMMdd", 7, "_00"))
    End Sub
End Class
