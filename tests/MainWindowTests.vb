''' <summary>
''' The main window's output parts as FMain joins them: the output tabs through CFOutput and the
''' overview grid through CFGridOverview.
''' </summary>
Public Class MainWindowTests

    Private Shared Function NotImplementedText() As String
        Return CFRessourcenmanager.GetInstance().GetText("MsgNotImplemented", CFRessourcenmanager.EResourceTypes.ResText)
    End Function

    Private Shared Function FillOutput(ByVal tResult As CFCalculate.TResult) As RichTextBox
        Dim artb As RichTextBox() = Enumerable.Range(0, 8).Select(Function(i) New RichTextBox()).ToArray()
        Dim oOutput As New CFOutput(0, artb(0), 1, artb(1), 2, artb(2), 3, artb(3), 4, artb(4), 5, artb(5), 6, artb(6), 7, artb(7), New Button(), New WebBrowser())
        oOutput.FillData(tResult, CFRessourcenmanager.ESubLanguage.Default)
        Return artb(6)
    End Function

    <Fact>
    Public Sub Dimensions_ShowTheDrawingOfTheUnitType_OrSaySoWhereThereIsNone()
        Dim tResult As CFCalculate.TResult = TestInput.Calculate(TestInput.Create(TestInput.Device(CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TH)))(0)
        Assert.DoesNotContain(NotImplementedText(), FillOutput(tResult).Text)

        tResult.oResults.SetValue("Gtyp", "XX-0")
        Assert.Contains(NotImplementedText(), FillOutput(tResult).Text)
    End Sub

    <Fact>
    Public Sub Grid_TakesResultsWithEmptyCells()
        Dim grdGrid As New DataGridView() With {.AllowUserToAddRows = False}
        For i As Integer = 0 To 10
            grdGrid.Columns.Add("c" & i, "")
        Next
        Dim oInput As CFInput = TestInput.Create(TestInput.Device(CCommon.EFamilies.TopVent, CCommon.ETopVentDeviceTypes.TH))
        Dim tResult As New CFCalculate.TResult(1, oInput, New CDictObject())
        Dim oGrid As New CFGridOverview(grdGrid)

        Assert.True(oGrid.FillOverview(CType(oInput.Input.Value("Device"), CCommon.TDeviceDescription), New List(Of CFCalculate.TResult) From {tResult}))
        oGrid.UpdateLanguage()
        Assert.Equal(1, grdGrid.Rows.Count)
    End Sub

End Class
