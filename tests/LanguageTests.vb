Imports System.Globalization
Imports System.Resources

''' <summary>
''' The texts of the 13 languages as CFRessourcenmanager reads them.
''' </summary>
Public Class LanguageTests

    ''' <summary>
    ''' Maps each resource file suffix, which Keys appends to the base name, to the resource type
    ''' that GetText takes for it; both tests walk every one of these pairs.
    ''' </summary>
    Private Shared ReadOnly CATEGORIES As New Dictionary(Of String, CFRessourcenmanager.EResourceTypes) From {
        {"Text", CFRessourcenmanager.EResourceTypes.ResText},
        {"Units", CFRessourcenmanager.EResourceTypes.ResUnit},
        {"Output", CFRessourcenmanager.EResourceTypes.ResOutputTechnicalData},
        {"Specification", CFRessourcenmanager.EResourceTypes.ResOutputSpecification},
        {"Options", CFRessourcenmanager.EResourceTypes.ResOutputOptions},
        {"Control", CFRessourcenmanager.EResourceTypes.ResOutputControl}}

    Private Shared Function Keys(ByVal strCategory As String) As List(Of String)
        Dim oManager As New ResourceManager("Milazo.RenteRa.DE_" & strCategory, GetType(CFRessourcenmanager).Assembly)
        ' Reads the invariant-culture set of the DE_ file without falling back to parent cultures,
        ' so the key list is that file's own entries; GetText is then asked for each key in every
        ' language.
        Return oManager.GetResourceSet(CultureInfo.InvariantCulture, True, False).Cast(Of DictionaryEntry)().Select(Function(d) CStr(d.Key)).ToList()
    End Function

    <Fact>
    Public Sub EveryKeyOfEveryCategory_HasItsTextInEveryLanguage()
        Dim oRes As CFRessourcenmanager = CFRessourcenmanager.GetInstance()
        ' The manager is one shared instance, so the language in force is saved here and put back
        ' in Finally, whatever an assertion does in between.
        Dim eLanguageBefore As CFRessourcenmanager.ESprache = oRes.GetLanguage()
        Dim lstMissing As New List(Of String)
        Try
            For Each strLanguage As String In CFRessourcenmanager.dicLanguages.Keys
                oRes.SetLanguage(strLanguage)
                For Each kvCategory In CATEGORIES
                    For Each strKey As String In Keys(kvCategory.Key)
                        Dim strText As String = oRes.GetText(strKey, kvCategory.Value)
                        ' GetText gives back the key itself, or the key after "?", where it finds
                        ' no text. Either counts as missing and is recorded as
                        ' language_category:key, so one run lists every gap rather than stopping
                        ' at the first.
                        If strText = strKey OrElse strText = "?" & strKey Then lstMissing.Add(strLanguage & "_" & kvCategory.Key & ":" & strKey)
                    Next
                Next
            Next
        Finally
            oRes.SetLanguage(eLanguageBefore)
        End Try
        Assert.Empty(lstMissing)
        ' The fixed total of 192 keys in Text and Units together has to change with any key added
        ' to or removed from those two files.
        Assert.Equal(192, Keys("Text").Count + Keys("Units").Count)
    End Sub

    <Fact>
    Public Sub TextsWithPlaceholders_Format_AndDialogsTakeTheirTitle()
        Dim oRes As CFRessourcenmanager = CFRessourcenmanager.GetInstance()
        Dim eLanguageBefore As CFRessourcenmanager.ESprache = oRes.GetLanguage()
        Try
            For Each eLanguage In {CFRessourcenmanager.ESprache.German, CFRessourcenmanager.ESprache.English}
                oRes.SetLanguage(eLanguage)
                ' The value-range text takes two arguments and the project-data text four; each
                ' formatted result must hold its first argument, in German and in English.
                Assert.Contains("-12", String.Format(oRes.GetText("LblValueRange", CFRessourcenmanager.EResourceTypes.ResText), "-12", "15"))
                Assert.Contains("Halle 3", String.Format(oRes.GetText("ProjektDaten", CFRessourcenmanager.EResourceTypes.ResOutputProjectData), "Halle 3", "P-42", "", ""))
            Next
            ' A dialog takes its own title in the language, as its Load does.
            Using oDialog As New FProjectData()
                CHelper.UpdateLanguage(oDialog)
                Assert.Equal(oRes.GetText("FrmProjectData", CFRessourcenmanager.EResourceTypes.ResText), oDialog.Text)
            End Using
        Finally
            oRes.SetLanguage(eLanguageBefore)
        End Try
    End Sub

End Class
