''' <summary>
''' Checks that loading the main form stores the library's schema count and puts the library version
''' into the version label.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainFormLoadsTheSchemaCountAndShowsTheVersion()
        Dim version As String = Nothing
        ' Main shows the form, which runs Load; empty site and histology are enough for this test.
        UI.Run(Sub() version = UI.Main("", "").lblVersion.Text)
        Assert.Equal(CStage_VB_get_number_of_schemas(), g_NumberSchemas)
        Assert.Contains(TrimNulls(getVersion()), version)
        Assert.Contains("01.00.00", version)
    End Sub
End Class
