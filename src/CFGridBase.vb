' Wraps the DataGridView passed in at construction and gives derived grid classes shared row
' handling: adding a row from an array of cell values, colouring a whole row or single cells red
' or blue, finding a column by name, and fetching localized label texts. Every operation acts on
' the one grid held in m_grdGrid.
Option Explicit On
Option Strict On

Public Class CFGridBase

#Region " Data members"

    Protected m_grdGrid As DataGridView

#End Region

#Region " Constructor"

    Public Sub New(ByRef io_grdGrid As DataGridView)
        m_grdGrid = io_grdGrid
    End Sub

#End Region

#Region " Public functions"

    Public Sub Clear()
        m_grdGrid.Rows.Clear()
    End Sub

#End Region

#Region " Enumerations"

    Public Enum EColor
        Normal
        Red
        Blue
    End Enum

#End Region

#Region " Protected functions"

    ''' <summary>
    ''' Returns the new row's index from Rows.Add; Normal skips SetColor, so the cells keep the
    ''' grid's default fore colour.
    ''' </summary>
    Protected Function AddRow(ByVal i_oValues() As Object, Optional ByVal i_eColor As EColor = EColor.Normal) As Integer

        ' Add row
        Dim nRowIndex As Integer = m_grdGrid.Rows.Add(i_oValues)

        ' Set color
        Select Case i_eColor

            Case EColor.Red, EColor.Blue
                SetColor(nRowIndex, i_eColor)
        End Select

        Return nRowIndex

    End Function

    ''' <summary>
    ''' Colours cell by cell: i_eColors(n) applies to cell n, so the colour array needs at least as
    ''' many entries as i_oValues; a Normal entry leaves that cell unchanged.
    ''' </summary>
    Protected Function AddRow(i_oValues() As Object, ByVal i_eColors() As EColor) As Integer

        ' Add row
        Dim nLenValues As Integer = CInt(i_oValues.Length)
        Dim nLenColors As Integer = CInt(i_eColors.Length)
        Dim nRowIndex As Integer
        nRowIndex = m_grdGrid.Rows.Add(i_oValues)

        ' Set color
        For nIndex As Integer = 0 To nLenValues - 1
            SetColor(nRowIndex, nIndex, i_eColors(nIndex))
        Next

        Return nRowIndex

    End Function

    Protected Function GetColIndex(ByVal i_strColName As String) As Integer

        For Each oCol As DataGridViewColumn In m_grdGrid.Columns
            ' The name match ignores case, so "Index" and "INDEX" find the same column; a name
            ' that matches no column falls through to -1.
            If String.Compare(oCol.Name, i_strColName, True) = 0 Then Return m_grdGrid.Columns.IndexOf(oCol)
        Next

        Return -1

    End Function

    Protected Function SetColor(ByVal i_nRowIndex As Integer, ByVal i_eColor As EColor) As Boolean
        Dim oRow = m_grdGrid.Rows(i_nRowIndex)
        For Each oCol As DataGridViewCell In oRow.Cells
            ' Normal matches no case here, so it never resets a colour set earlier; the function
            ' returns True in every case.
            Select Case i_eColor
                Case EColor.Red
                    oCol.Style.ForeColor = Color.Red
                Case EColor.Blue
                    oCol.Style.ForeColor = Color.Blue
            End Select
        Next
        Return True
    End Function

    Protected Function SetColor(ByVal i_nRowIndex As Integer, ByVal i_nColIndex As Integer, ByVal i_eColor As EColor) As Boolean

        Dim oColumn As DataGridViewCell = m_grdGrid.Rows(i_nRowIndex).Cells(i_nColIndex)

        'Get font style of selected cell
        Select Case i_eColor
            Case EColor.Red : oColumn.Style.ForeColor = Color.Red
            Case EColor.Blue : oColumn.Style.ForeColor = Color.Blue
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Return text of desired label
    ''' </summary>
    Protected Function Lbl(ByVal i_strID As String) As String
        Return CFRessourcenmanager.GetInstance().GetText(i_strID, CFRessourcenmanager.EResourceTypes.ResText)
    End Function
#End Region

End Class
