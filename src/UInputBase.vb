''' <summary>
''' Provides the shared behaviour of the input controls: a six-column TableLayoutPanel with a
''' stretching description column, two value/ERP column pairs and a unit column, plus a description
''' label. Derived constructors hand in their own table and label through PanelMain and
''' LabelDesription. Assigning the table sets the column widths, and Show1 or Show2 later collapse
''' or restore one pair. UpdateLanguage fills the label from a resource id or a fallback text, and
''' it runs once on Load outside design mode.
''' </summary>
Public Class UInputBase
    Implements ILanguage

    ' ************************************************************************************************
    ' Constants
    ' ************************************************************************************************

    Protected Const WIDTH_EDIT As Single = 50.0
    Protected Const WIDTH_ERP As Single = 15.0
    Protected Const WIDTH_UNIT As Single = 50.0

    Protected m_strTextId As String
    Protected m_strTextDef As String
    Private m_bShow1 As Boolean
    Private m_bShow2 As Boolean
    Private m_tblMain As TableLayoutPanel
    Private m_lblDescription As Label

    ' Defaults
    Public DEF_COLOR_ENABLED As Color
    Public DEF_COLOR_DISABLED As Color
    Public DEF_COLOR_MUST As Color

    Public Sub New()

        m_strTextId = ""
        m_strTextDef = ""
        m_bShow1 = True
        m_bShow2 = True
        m_tblMain = Nothing
        m_lblDescription = Nothing

        ' Defaults
        DEF_COLOR_ENABLED = SystemColors.Window
        DEF_COLOR_DISABLED = SystemColors.Control
        DEF_COLOR_MUST = Color.LightSteelBlue

        ' Hinzugefügt, um die Designerunterstützung zu aktivieren.
        InitializeComponent()

    End Sub

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property PanelMain() As TableLayoutPanel
        Get
            Return m_tblMain
        End Get
        Set(ByVal value As TableLayoutPanel)
            ' Setting the table re-applies the full column layout, so both pairs become visible
            ' again whatever Show1 and Show2 hold; set those flags after PanelMain to hide a pair.
            m_tblMain = value
            SetTableLayoutStyle()
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Protected Property LabelDesription() As Label
        Get
            Return m_lblDescription
        End Get
        Set(ByVal value As Label)
            m_lblDescription = value
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Show1() As Boolean
        Get
            Return m_bShow1
        End Get
        Set(ByVal value As Boolean)
            ' The flag is kept even when no table is assigned, but it is not applied later,
            ' because SetTableLayoutStyle ignores it. For example, a 400 px table with both pairs
            ' shown gives column 0 about 220 px after 180 px of fixed columns; hiding pair 1 cuts
            ' the fixed part to 115 px, so column 0 grows to about 285 px.
            m_bShow1 = value
            If Not IsNothing(m_tblMain) Then
                If m_bShow1 Then
                    m_tblMain.ColumnStyles(1).Width = WIDTH_EDIT
                    m_tblMain.ColumnStyles(2).Width = WIDTH_ERP
                Else
                    m_tblMain.ColumnStyles(1).Width = 0
                    m_tblMain.ColumnStyles(2).Width = 0
                End If
                m_tblMain.Refresh()
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Property Show2() As Boolean
        Get
            Return m_bShow2
        End Get
        Set(ByVal value As Boolean)
            m_bShow2 = value
            If Not IsNothing(m_tblMain) Then
                If m_bShow2 Then
                    m_tblMain.ColumnStyles(3).Width = WIDTH_EDIT
                    m_tblMain.ColumnStyles(4).Width = WIDTH_ERP
                Else
                    m_tblMain.ColumnStyles(3).Width = 0
                    m_tblMain.ColumnStyles(4).Width = 0
                End If
                m_tblMain.Refresh()
            End If
        End Set
    End Property

    Public Property TextDef() As String
        Get
            Return m_strTextDef
        End Get
        Set(ByVal value As String)
            m_strTextDef = value
        End Set
    End Property

    Public Property TextId() As String
        Get
            Return m_strTextId
        End Get
        Set(ByVal value As String)
            m_strTextId = value
        End Set
    End Property

    Public Overridable Sub UpdateLanguage() _
    Implements ILanguage.UpdateLanguage
        ' A non-empty TextId wins: its text comes from the CFRessourcenmanager instance as
        ' ResText. Otherwise TextDef is shown. VB string comparison treats Nothing as empty, so an
        ' unset id also falls back to TextDef. Without a label, nothing happens.
        If Not IsNothing(m_lblDescription) Then
            If m_strTextId <> "" Then
                m_lblDescription.Text = CFRessourcenmanager.GetInstance().GetText(m_strTextId, CFRessourcenmanager.EResourceTypes.ResText)
            Else
                m_lblDescription.Text = m_strTextDef
            End If
        End If
    End Sub

    Private Sub SetTableLayoutStyle()
        If IsNothing(m_tblMain) Then Exit Sub

        ' Replacing styles by index needs the table to already own at least six ColumnStyles, or
        ' the collection throws. Column 0 takes all the width the absolute columns leave.
        m_tblMain.ColumnStyles(0) = New ColumnStyle(SizeType.Percent, 100.0)
        m_tblMain.ColumnStyles(1) = New ColumnStyle(SizeType.Absolute, WIDTH_EDIT)
        m_tblMain.ColumnStyles(2) = New ColumnStyle(SizeType.Absolute, WIDTH_ERP)
        m_tblMain.ColumnStyles(3) = New ColumnStyle(SizeType.Absolute, WIDTH_EDIT)
        m_tblMain.ColumnStyles(4) = New ColumnStyle(SizeType.Absolute, WIDTH_ERP)
        m_tblMain.ColumnStyles(5) = New ColumnStyle(SizeType.Absolute, WIDTH_UNIT)
    End Sub

    Private Sub UInputBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Texts are filled once on load and only at runtime, so the designer never calls the
        ' resource manager; any later language change needs an explicit UpdateLanguage call.
        If Not CHelper.IsInDesignMode() Then
            UpdateLanguage()
        End If
    End Sub
End Class
