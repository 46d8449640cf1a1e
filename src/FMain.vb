' Declares the main window's designer-managed controls and the state the form keeps: a flag, a
' list of calculation results and helper objects of types CFGridOverview, CFProjectData, CFOutput,
' CFInOut and CFCalculate. Each control is a WithEvents field, so its events can be handled
' through Handles clauses on the form's methods.
#Region " Imports "

Imports System
Imports System.Drawing
Imports System.Windows.Forms

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container the Windows Forms designer uses to hold non-visual components belonging to the
    ''' form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control instance moves any
    ''' Handles-bound handlers to the new instance and away from the old one.
    ''' </summary>
    Friend WithEvents pnlDebug As TableLayoutPanel
    Friend WithEvents rtbDebug As RichTextBox
    Friend WithEvents cbSubLanguage As ComboBox
    Friend WithEvents bnCalculate As UButton
    Friend WithEvents bnSetDefaults As UButton
    Friend WithEvents bnCopyAll As UButton
    Friend WithEvents bnCopyCurrent As UButton
    Friend WithEvents spMain As SplitContainer
    Friend WithEvents tvDevices As UTree
    Friend WithEvents lblDevice As ULabel
    Friend WithEvents uMediumCooling As UInputCombo
    Friend WithEvents miSprachenIT As ToolStripMenuItem
    Friend WithEvents miSprachenFR As ToolStripMenuItem
    Friend WithEvents miSprachenPL As ToolStripMenuItem
    Friend WithEvents miSprachenCS As ToolStripMenuItem
    Friend WithEvents miSprachenSR As ToolStripMenuItem
    Friend WithEvents miSprachenBG As ToolStripMenuItem
    Friend WithEvents miSprachenUA As ToolStripMenuItem
    Friend WithEvents miSprachenRU As ToolStripMenuItem
    Friend WithEvents miSprachenHR As ToolStripMenuItem
    Friend WithEvents uRFInnen As UInputNumeric
    Friend WithEvents miSprachenRO As ToolStripMenuItem
    Friend WithEvents miSprachenHU As ToolStripMenuItem
    Friend WithEvents wbOutPDF As WebBrowser
    Friend WithEvents tplPDF As TableLayoutPanel
    Friend WithEvents rtbOutPDF As RichTextBox
    Friend WithEvents bnShowPDF As UButton
    Friend WithEvents tpDebug2 As UTabPage
    Friend WithEvents pnlDebug2 As TableLayoutPanel
    Friend WithEvents rtbDebug2 As RichTextBox
    Friend WithEvents bnCheckExportForAll As Button
    Friend WithEvents tpHXDiagram As UTabPage
    Friend WithEvents pnlHXDiagram As TableLayoutPanel
    Friend WithEvents rtbHXDiagram As RichTextBox
    Friend WithEvents bnPaint As UButton
    Friend WithEvents tpCommon2 As UTabPage
    Friend WithEvents tblCommon2 As UTableLayoutPanelNoFlicker
    Friend WithEvents uTRaum2 As UInputComboWithUnit
    Friend WithEvents uMedium2 As UInputCombo
    Friend WithEvents uTVorRuecklauf As UInputComboWithUnit
    ''' <summary>
    ''' One field per grid column; the order of these declarations has no effect on the order in
    ''' which the columns are displayed.
    ''' </summary>
    Friend WithEvents colIndex As DataGridViewTextBoxColumn
    Friend WithEvents colDevice As DataGridViewTextBoxColumn
    Friend WithEvents colAnzGeraete As DataGridViewTextBoxColumn
    Friend WithEvents colDrehzahlText As DataGridViewTextBoxColumn
    Friend WithEvents colDrehzahl As DataGridViewTextBoxColumn
    Friend WithEvents colQHeizen As DataGridViewTextBoxColumn
    Friend WithEvents colQKuehlen As DataGridViewTextBoxColumn
    Friend WithEvents colMaxAusblasHoehe As DataGridViewTextBoxColumn
    Friend WithEvents colMaxWurfweite As DataGridViewTextBoxColumn
    Friend WithEvents colHinweisText As DataGridViewTextBoxColumn
    Friend WithEvents colHinweisIds As DataGridViewTextBoxColumn

#Region " Konstantendeklaration "

    ''' <summary>
    ''' A String constant is fixed when compiled, so every use of it shares the same switch text.
    ''' </summary>
    Const CMDLINE_ARG_DEBUG As String = "-DEBUG"

#End Region

#Region " Membervariablendeklaration "

    ''' <summary>
    ''' A Boolean field starts as False until code sets it.
    ''' </summary>
    Private m_bDirtyFlag As Boolean

    ''' <summary>
    ''' Starts as Nothing, so any code that reads it before a list is assigned must handle that
    ''' case.
    ''' </summary>
    Private m_oResults As List(Of CFCalculate.TResult)

    ''' <summary>
    ''' Like the results list, these object references are Nothing until they are created and
    ''' assigned.
    ''' </summary>
    Private m_oFacGridOverview As CFGridOverview
    Private m_oFacProjectData As CFProjectData
    Private m_oFacOutput As CFOutput
    Private m_oFacInOut As CFInOut
    Private m_oCalculate As CFCalculate

#End Region

End Class
