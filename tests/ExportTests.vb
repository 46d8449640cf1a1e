Imports System.IO
Imports System.Reflection

''' <summary>
''' Export of drawings: the files CFDataCommon names for each unit type, read from DXF-STP-PDF beside
''' Application.StartupPath. test.sh starts the console runner from the test assembly's folder, where
''' the build copies that folder as beside the program, so the tests read the shipped files.
''' </summary>
Public Class ExportTests

    Private Shared ReadOnly FOLDER As String = Path.Combine(Application.StartupPath, CFExportDXFFile.FILE_DIRECTORY)

    <Fact>
    Public Sub CheckExportFiles_FindsEveryFileOfEveryUnitType()
        Dim dicMissingFiles As New Dictionary(Of String, String)

        For Each oEntry As CFDataCommon.CDataCommonEntry In CFDataCommon.FileResources
            Dim strReport As String = CFExportDXFFile.CheckExportFiles(oEntry.eFamily, oEntry.strTyp, dicMissingFiles)

            ' One line for the main file and each option file of DXF, STP and PDF.
            Assert.Equal(3 + oEntry.astrDxfOptionen.Length + oEntry.astrStpOptionen.Length + oEntry.astrPdfOptionen.Length,
                         strReport.Split({ControlChars.CrLf}, StringSplitOptions.RemoveEmptyEntries).Length)
        Next
        ' Linux file names are case-sensitive: a file shipped in another case is missing too.
        Assert.Empty(dicMissingFiles)
    End Sub

    <Fact>
    Public Sub ExportFileType_MissingFile_ReportsIt_AndCopiesTheRest()
        ' MH-6B: main file MH-6_TC, option HG-6AB. The main DXF is moved away for the test.
        Dim strMissing As String = Path.Combine(FOLDER, "MH-6_TC.dxf")
        Dim strTarget As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(strTarget)
        File.Move(strMissing, strMissing & ".away")
        Dim lstCaptions As New List(Of String)
        Try
            Dim miExport As MethodInfo = GetType(CFExportDXFFile).GetMethod("ExportFileType", BindingFlags.NonPublic Or BindingFlags.Static)
            Dim bResult As Boolean
            ' The message box is modal: a timer on this thread closes it and keeps its caption.
            Using oTimer As New Timer() With {.Interval = 200}
                AddHandler oTimer.Tick, Sub()
                                            For Each oForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                lstCaptions.Add(oForm.Text)
                                                oForm.Close()
                                            Next
                                        End Sub
                oTimer.Start()
                bResult = CBool(miExport.Invoke(Nothing, New Object() {CCommon.EFamilies.TopVent, "MH-6B", CCommon.EExportFileTypes.DXF, Path.Combine(strTarget, "Halle")}))
            End Using

            Assert.False(bResult)
            Assert.Equal({CFRessourcenmanager.GetInstance().GetText(CFExportDXFFile.TITLE_MSG_ERROR_PATH, CFRessourcenmanager.EResourceTypes.ResText)}, lstCaptions)
            Assert.Equal({"Halle_HG-6AB.dxf"}, Directory.GetFiles(strTarget).Select(Function(f) Path.GetFileName(f)).ToArray())
        Finally
            File.Move(strMissing & ".away", strMissing)
            Directory.Delete(strTarget, True)
        End Try
    End Sub

End Class
