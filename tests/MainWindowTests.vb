''' <summary>
''' The main window's output parts as FMain joins them: the output tabs through CFOutput and the
''' overview grid through CFGridOverview.
''' </summary>
Public Class MainWindowTests

    Private Shared Function NotImplementedText() As String
        Return CFRessourcenmanager.GetInstance().GetText("MsgNotImplemented", CFRessourcenmanager.EResourceTypes.ResText)
    End Function

    ''' <summary>
    ''' Eight rich text boxes are passed with their tab numbers 0 to 7, together with a button and a
    ''' web browser, and only the box of tab nTab is returned; the dimension test reads the default
    ''' tab 6 and the technical data test tab 2.
    ''' </summary>
    Private Shared Function FillOutput(ByVal tResult As CFCalculate.TResult, Optional ByVal nTab As Integer = 6) As RichTextBox
        Dim artb As RichTextBox() = Enumerable.Range(0, 8).Select(Function(i) New RichTextBox()).ToArray()
        Dim oOutput As New CFOutput(0, artb(0), 1, artb(1), 2, artb(2), 3, artb(3), 4, artb(4), 5, artb(5), 6, artb(6), 7, artb(7), New Button(), New WebBrowser())
        oOutput.FillData(tResult, CFRessourcenmanager.ESubLanguage.Default)
        Return artb(nTab)
    End Function

    ''' <summary>
    ''' Eleven columns, c0 to c10, reach the hint column 9; with no add row, Rows.Count counts
    ''' filled rows only.
    ''' </summary>
    Private Shared Function NewGrid() As DataGridView
        Dim grdGrid As New DataGridView() With {.AllowUserToAddRows = False}
        For i As Integer = 0 To 10
            grdGrid.Columns.Add("c" & i, "")
        Next
        Return grdGrid
    End Function

    <Fact>
    Public Sub Dimensions_ShowTheDrawingOfTheUnitType_OrSaySoWhereThereIsNone()
        Dim tResult As CFCalculate.TResult = TestInput.Calculate(TestInput.Create(TestInput.Device(CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TH)))(0)
        ' The drawing goes through the clipboard; what the user copied stays there.
        Clipboard.SetText("5500 m³/h")
        ' Filling the dimensions tab for a TH type must not show the not-implemented text, and
        ' must leave the text the user copied on the clipboard.
        Assert.DoesNotContain(NotImplementedText(), FillOutput(tResult).Text)
        Assert.Equal("5500 m³/h", Clipboard.GetText())
        ' An empty clipboard gets the drawing too, and is empty again after it.
        Clipboard.Clear()
        Assert.DoesNotContain(NotImplementedText(), FillOutput(tResult).Text)
        ' After a fill on a cleared clipboard, nothing at all is left on it.
        Assert.Null(Clipboard.GetDataObject())

        ' With "XX-0" as the unit type, the tab is expected to fall back to the not-implemented
        ' text.
        tResult.oResults.SetValue("Gtyp", "XX-0")
        Assert.Contains(NotImplementedText(), FillOutput(tResult).Text)
    End Sub

    <Fact>
    Public Sub TechnicalData_THCShowsTheOutdoorSoundRow_AndRowsAfterAColouredTitleAreBlack()
        Dim tResult As CFCalculate.TResult = TestInput.Calculate(TestInput.Create(TestInput.Device(CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.THC)))(0)
        Dim rtbTechnicalData As RichTextBox = FillOutput(tResult, 2)
        ' Only the part of the label before the first backslash is looked for in the tab text.
        Dim strLabel As String = CFRessourcenmanager.GetInstance().GetText("TechDataSchallAussen", CFRessourcenmanager.EResourceTypes.ResOutputTechnicalData).Split("\"c)(0)
        Assert.Contains(strLabel, rtbTechnicalData.Text)

        ' The last row follows the blue title of the cooling performance.
        rtbTechnicalData.Select(rtbTechnicalData.Text.TrimEnd().Length - 1, 1)
        ' TrimEnd drops the trailing line breaks, so the selection is the last visible character;
        ' its colour must be black and not carried over from the title above it.
        Assert.Equal(Drawing.Color.Black.ToArgb(), rtbTechnicalData.SelectionColor.ToArgb())
    End Sub

    <Fact>
    Public Sub Grid_TakesResultsWithEmptyCells()
        Dim grdGrid As DataGridView = NewGrid()
        Dim oInput As CFInput = TestInput.Create(TestInput.Device(CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TH))
        ' A result built on an empty CDictObject has none of the keys the grid reads; FillOverview
        ' must still return True and give exactly one row.
        Dim tResult As New CFCalculate.TResult(1, oInput, New CDictObject())
        Dim oGrid As New CFGridOverview(grdGrid)

        Assert.True(oGrid.FillOverview(CType(oInput.Input.Value("Device"), CCommon.TDeviceDescription), New List(Of CFCalculate.TResult) From {tResult}))
        oGrid.UpdateLanguage()
        Assert.Equal(1, grdGrid.Rows.Count)
    End Sub

    <Fact>
    Public Sub Grid_NotesKeepTheValuesOfTheirHints_AfterALanguageSwitch()
        Dim grdGrid As DataGridView = NewGrid()
        Dim oInput As CFInput = TestInput.Create(TestInput.Device(CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TH))
        ' A supply pressure drop of 100 Pa leads to exactly one hint, which Single checks below.
        oInput.Input.SetValue("dp_Zul", 100.0)
        Dim lstResults As List(Of CFCalculate.TResult) = TestInput.Calculate(oInput)
        Dim oGrid As New CFGridOverview(grdGrid)

        oGrid.FillOverview(CType(oInput.Input.Value("Device"), CCommon.TDeviceDescription), lstResults)
        oGrid.UpdateLanguage()

        ' TH-6A: "... calculated with max. 71.0 Pa", as the technical data tab shows it.
        Dim oHinweis As CFCalculateResults.CHinweis = CType(lstResults(0).oResults.Value("Hinweis"), List(Of CFCalculateResults.CHinweis)).Single()
        Assert.Contains("71", oHinweis.Hinweis)
        ' Column 9 holds the hint texts, each ended by ";". After UpdateLanguage the cell must
        ' still carry the hint with its value filled in.
        Assert.Equal(oHinweis.Hinweis & ";", grdGrid.Rows(0).Cells(9).Value)
    End Sub

End Class
