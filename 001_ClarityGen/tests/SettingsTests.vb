<Collection("Program folder")>
Public Class SettingsTests

    <Fact>
    Public Sub SavedSettingsAreReadBack()
        File.WriteAllText(Application.StartupPath & "/Settings.xml", "<settings><ClarityGen_Settings /></settings>")

        SaveSettingsToFile("/excel", "/jobs", "/jobs/t.ppj", "CG", "ddMMyy", "000", 200, 20, "clarity1", 6100, "/excel/settings.xls")

        Assert.Equal({"/excel", "/jobs", "/jobs/t.ppj", "CG", "ddMMyy", "000", "clarity1", "/excel/settings.xls"}, _
                     {sGetDefaultExcelPath(), sGetDefaultClarityJobPath(), sGetTemplateFile(), sGetJobPrefix(), sGetJobDateFormat(), _
                      sGetJobVersionFormat(), sGetHostName(), sGetExcelTemplateSettings()})
        Assert.Equal({200, 20, 6100}, {iGetFirstPage(), iGetPageIncrement(), iGetPortNo()})
    End Sub

    <Fact>
    Public Sub TheJobFileNameIsBuiltFromItsParts()
        Assert.Equal("/jobs\CG" & Now.ToString("yyyyMMdd") & "_07.ppj", sCalcProjectFile("/jobs", "CG", "yyyyMMdd", 7, "_00"))
    End Sub
End Class
