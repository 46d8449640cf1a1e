' Runs the main form's commands: copying output to the clipboard, exporting files for a selected
' overview row, creating, opening and saving project files, rebuilding output when the
' sub-language changes, and sorting the overview grid by column. Project state flows through
' m_oFacProjectData and the m_oFacInOut loader. A successful open or save updates the caption,
' while new and save set or clear m_bDirtyFlag. A header click stores the sort direction in the
' clicked column's sort glyph and hands it to the nested RowComparer, which grdOverview.Sort calls
' for each pair of rows.
Imports System.Resources
Imports System.ComponentModel

Partial Public Class FMain
  Inherits System.Windows.Forms.Form

#Region "Member"

#End Region

#Region "Class RowComparer"
  ''' <summary>
  ''' Orders overview grid rows for DataGridView.Sort by one column. It compares numerically when
  ''' both cells parse as Double and as text otherwise, and column 0 breaks ties.
  ''' </summary>
  Private Class RowComparer
    Implements IComparer

    ''' <summary>
    ''' Sign multiplier: -1 for descending and +1 for ascending or any other order, so a non-tied
    ''' result is flipped for descending sorts.
    ''' </summary>
    Private m_nSortOrder As Integer
    ''' <summary>
    ''' Index of the cell compared in each row; it must be a valid column index for both rows.
    ''' </summary>
    Private m_nSortColumn As Integer

    Public Sub New(ByVal nSortColumn As Integer, ByVal oSortOrder As SortOrder)
      m_nSortColumn = nSortColumn
      If oSortOrder = SortOrder.Descending Then
        m_nSortOrder = -1
      ElseIf oSortOrder = SortOrder.Ascending Then
        m_nSortOrder = 1
      Else
        ' SortOrder.None sorts the same as ascending.
        m_nSortOrder = +1
      End If
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare

      Dim oGridRow1 As DataGridViewRow = CType(x, DataGridViewRow)
      Dim oGridRow2 As DataGridViewRow = CType(y, DataGridViewRow)

      Dim nResult As Integer
      Dim dValue1, dValue2 As Double

      ' Both parses always run because And does not short-circuit. If either cell is not numeric
      ' the pair is compared as text, so "10" and "9" give 1 numerically, but "10" and "x9" use
      ' string order.
      If Double.TryParse(Convert.ToString(oGridRow1.Cells(m_nSortColumn).Value), dValue1) _
        And Double.TryParse(Convert.ToString(oGridRow2.Cells(m_nSortColumn).Value), dValue2) Then
        If dValue1 = dValue2 Then
          nResult = 0
        ElseIf dValue1 > dValue2 Then
          nResult = 1
        Else
          nResult = -1
        End If
      Else
        nResult = String.Compare(Convert.ToString(oGridRow1.Cells(m_nSortColumn).Value), _
                                 Convert.ToString(oGridRow2.Cells(m_nSortColumn).Value))
      End If

      ' Tied rows are ordered by the text of column 0, and that result is not multiplied by the
      ' sort order, so ties stay in ascending column-0 order even in a descending sort. Example:
      ' descending with x=5 and y=3 gives 1 * -1 = -1, which puts 5 first.
      If nResult = 0 Then
        nResult = String.Compare(Convert.ToString(oGridRow1.Cells(0).Value), _
                                 Convert.ToString(oGridRow2.Cells(0).Value))
        Return nResult * 1
      Else
        Return nResult * m_nSortOrder
      End If
    End Function

  End Class
#End Region

#Region "Event Handler"

#Region "Menu File"
  <STAThread()> _
  Private Sub bnCopyAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCopyAll.Click
    ' The wait cursor is reset in Finally, so it is restored whether the copy succeeds or fails;
    ' any exception is shown to the user instead of being propagated.
    Me.Cursor = Cursors.WaitCursor
    Try
      m_oFacOutput.CopyToClipBoard()
    Catch ex As Exception
      MsgBox(ex.Message, _
             MsgBoxStyle.Critical, _
             CFRessourcenmanager.GetInstance.GetText("TitelProgramm", CFRessourcenmanager.EResourceTypes.ResText))
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  <STAThread()> _
  Private Sub bnCopyCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCopyCurrent.Click
    ' Copies only the output of the currently selected result tab, identified by its index.
    m_oFacOutput.CopyToClipBoard(tabResult.SelectedIndex)
  End Sub

  Private Sub bnExportFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnExportFiles.Click
    ' Does nothing without a selection; with several selected rows only the first one is exported.
    If grdOverview.SelectedRows.Count > 0 Then

      ' Column 0 holds a 1-based row number that is mapped to a 0-based index into m_oResults, so
      ' a value of 3 selects m_oResults(2).
      Dim nIndex As Integer = CInt(grdOverview.SelectedRows(0).Cells(0).Value) - 1
      Dim tDevDesc As CCommon.TDeviceDescription = m_oResults(nIndex).oInput.Input.Value("Device")
      Dim eFamily As CCommon.EFamilies = tDevDesc.Family
      Dim strGTyp As String = m_oResults(nIndex).oResults.Value("Gtyp").ToString

      Using FExport As New FExportFileSelection()
        Dim nResult As DialogResult = FExport.ShowDialog
        If nResult = Windows.Forms.DialogResult.OK Then
          ' Export runs only when the selection dialog returns OK, and the dialog's ExportDXF,
          ' ExportSTP and ExportPDF flags choose the formats.
          CFExportDXFFile.ExportFiles(eFamily, strGTyp, FExport.ExportDXF, FExport.ExportSTP, FExport.ExportPDF)
        End If
      End Using
    End If
  End Sub

  Private Sub HandleNew(ByVal sender As Object, ByVal e As EventArgs) Handles tsBnNew.Click, miFileNew.Click

    Using FProjectData As New FProjectData()
      Dim nResult As Windows.Forms.DialogResult = FProjectData.ShowDialog()

      ' On OK the new project data replaces the current one and the form is marked unsaved with a
      ' "*" caption; on cancel nothing is changed here.
      If nResult = Windows.Forms.DialogResult.OK Then
        Me.m_oFacProjectData = FProjectData.GetProjectData
        Me.SetCaption("*")
        Me.m_bDirtyFlag = True
      Else
      End If
    End Using

    ' Runs whether or not the dialog was confirmed, so the displayed project data is refreshed in
    ' both cases.
    FillProjectData()
  End Sub

  Private Sub HandleOpen(ByVal sender As Object, ByVal e As EventArgs) Handles tsBnOpen.Click, miFileOpen.Click
    Using FFileDialog As New System.Windows.Forms.OpenFileDialog
      FFileDialog.Filter = CCommon.FILE_FILTER

      If FFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Dim strFile As String = FFileDialog.FileName

        ' Load reports success as a Boolean. Only on success are the caption, project data and
        ' input values taken from the loader; otherwise an error message is shown and none of them
        ' is taken over.
        If m_oFacInOut.Load(strFile) Then
          SetCaption(strFile)
          Me.m_oFacProjectData = Me.m_oFacInOut.FacProjectData
          Me.SetInputValues(Me.m_oFacInOut.FacInputData)
        Else
          MsgBox(CFRessourcenmanager.GetInstance.GetText("MsgErrorLoadProject", CFRessourcenmanager.EResourceTypes.ResText), _
                 MsgBoxStyle.Critical, _
                 CFRessourcenmanager.GetInstance.GetText("TitelProgramm", CFRessourcenmanager.EResourceTypes.ResText))
        End If
      End If
    End Using

    ' Refreshes the display also after a cancelled or failed open.
    FillProjectData()
  End Sub

  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsBnSaveAs.Click, miFileSaveAs.Click
    Dim oFacInput As CFInput = GetInputValues()
    ' When GetInputValues returns Nothing the command ends without showing a dialog.
    If Not IsNothing(oFacInput) Then
      Using FFileDialog As New System.Windows.Forms.SaveFileDialog
        FFileDialog.Filter = CCommon.FILE_FILTER
        ' The loader receives the current input and project data before the dialog opens, so it
        ' holds them even if the user cancels.
        Me.m_oFacInOut.FacInputData = oFacInput
        Me.m_oFacInOut.FacProjectData = Me.m_oFacProjectData

        If FFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
          Dim strFile As String = FFileDialog.FileName

          ' Only a successful save updates the caption and clears the dirty flag; after a failure
          ' the dirty flag is left as it was.
          If (Me.m_oFacInOut.Save(strFile)) Then
            SetCaption(strFile)
            Me.m_bDirtyFlag = False
          Else
            MsgBox(CFRessourcenmanager.GetInstance.GetText("MsgErrorSaveProject", CFRessourcenmanager.EResourceTypes.ResText), _
                   MsgBoxStyle.Critical, _
                   CFRessourcenmanager.GetInstance.GetText("TitelProgramm", CFRessourcenmanager.EResourceTypes.ResText))
          End If
        End If
      End Using
    End If
  End Sub

#End Region

  Private Sub cbSubLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubLanguage.SelectedIndexChanged
    FillOutput()
  End Sub

  Private Sub grdOverview_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdOverview.ColumnHeaderMouseClick
    'this must be a column header click
    If e.Button = Windows.Forms.MouseButtons.Left Then
      'sort current column (single sort or ascending sort)
      Dim nColumn As Integer = e.ColumnIndex

      'Remove SortGlyph from all other columns.
      For Each oColumn As DataGridViewColumn In Me.grdOverview.Columns
        If Not Me.grdOverview.Columns.IndexOf(oColumn) = nColumn Then
          oColumn.HeaderCell.SortGlyphDirection = SortOrder.None
        End If
      Next

      'current column was selected again ?
      Dim oColumnHeaderCell As DataGridViewColumnHeaderCell = grdOverview.Columns.Item(nColumn).HeaderCell

      ' Any state other than ascending, including none after a first click or a click on another
      ' column, becomes ascending, and ascending becomes descending, so repeated clicks alternate.
      If oColumnHeaderCell.SortGlyphDirection <> SortOrder.Ascending Then
        oColumnHeaderCell.SortGlyphDirection = SortOrder.Ascending
      Else
        oColumnHeaderCell.SortGlyphDirection = SortOrder.Descending
      End If

      Dim eSortDirection As SortOrder = oColumnHeaderCell.SortGlyphDirection

      'Sort the selected column.
      Me.grdOverview.Sort(New RowComparer(nColumn, eSortDirection))

    End If

  End Sub

  Private Sub bnCheckExportForAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCheckExportForAll.Click

    FillDebug2Data()

  End Sub

  Private Sub bnPaint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnPaint.Click
    ' The resource base name is the form's namespace plus ".HXDiagram", looked up in the form's
    ' own assembly.
    Dim strSource As String = String.Format("{0}.{1}", Me.GetType.Namespace, "HXDiagram")
    Dim oResourceManager As New System.Resources.ResourceManager(strSource, Me.GetType.Assembly)

    Dim oImage As System.Drawing.Image = DirectCast(oResourceManager.GetObject("hxdiagram"), System.Drawing.Image)
    Dim oPen As New System.Drawing.Pen(Brushes.Red, 10)
    Dim oFont As New System.Drawing.Font("Arial", 10)

    Using oGraphic As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(oImage)
      ' Draws two 10-pixel red vertical lines from y 300 to 600 at x 300 and x 400, with the label
      ' text placed at their common start point (300,300).
      oGraphic.DrawLine(oPen, 300, 300, 300, 600)
      oGraphic.DrawLine(oPen, 400, 300, 400, 600)
      oGraphic.DrawString("T_AUL", oFont, SystemBrushes.WindowText, New Drawing.Point(300, 300))
    End Using
    oPen.Dispose()
    oFont.Dispose()

    ' The diagram reaches the rich text box through the system clipboard, which replaces whatever
    ' the user had copied.
    System.Windows.Forms.Clipboard.Clear()

    System.Windows.Forms.Clipboard.SetImage(oImage)
    rtbHXDiagram.Clear()
    ' The box is writable only around Paste, because a read-only RichTextBox does not accept
    ' pasted content, and it is locked again afterwards.
    rtbHXDiagram.ReadOnly = False
    If System.Windows.Forms.Clipboard.ContainsImage() Then
      rtbHXDiagram.Paste()
    End If
    rtbHXDiagram.ReadOnly = True
  End Sub
#End Region
End Class
