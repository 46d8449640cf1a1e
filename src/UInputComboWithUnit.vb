' A user control that pairs a description label and a unit label with a combo box whose entries
' come from a delegate returning an integer-to-text dictionary. Assigning the delegate binds the
' dictionary to the combo box at once. UpdateLanguage later calls the same delegate again to
' refresh the entries. EnableEdit, ValidateInput and SetDefault let a parent form enable, check
' and reset the control like its other inputs, and Values exposes the combo box so callers can
' read the selected key.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Public Class UInputComboWithUnit
    Inherits UInputBase
    Implements IInput

    Public Delegate Function GetList() As Dictionary(Of Integer, String)

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Me.PanelMain = me.tblMain
        ' Gives the base class the panel and label it works on, so this must stay after
        ' InitializeComponent creates them.
        LabelDesription = Me.lblDescription
    End Sub

    <Browsable(False),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property GetListAsProperty As GetList
        Set(value As GetList)
            m_oGetListFunction = value

            ' Binding a dictionary through a BindingSource makes each item a KeyValuePair, which
            ' is why the display and value members are "Value" and "Key" and why callers cast
            ' SelectedItem to KeyValuePair(Of Integer, String).
            Me.cbValues.DataSource = New BindingSource(m_oGetListFunction(), Nothing)
            Me.cbValues.DisplayMember = "Value"
            Me.cbValues.ValueMember = "Key"
        End Set

        Get
            Return m_oGetListFunction
        End Get
    End Property
    Private m_oGetListFunction As GetList

    ''' <summary>
    ''' Updates the current language.
    ''' </summary>
    Overrides Sub UpdateLanguage()
        If Not IsNothing(Me.lblDescription) Then
            If m_strTextId <> "" Then
                ' A text id, when set, takes precedence over the default text; the default is used
                ' only when the id is empty.
                Me.lblDescription.Text = CFRessourcenmanager.GetInstance().GetText(m_strTextId, CFRessourcenmanager.EResourceTypes.ResText)
            Else
                Me.lblDescription.Text = m_strTextDef
            End If
        End If

        ' Entries are rebuilt only if the list was already filled, so a control that was never
        ' given a delegate keeps its empty list.
        If Me.cbValues.Items.Count > 0 Then
            If IsNothing(m_oGetListFunction) = False Then
                ' Rebinding resets the selection, so the old position is saved and put back; this
                ' keeps the choice only as long as the list order is the same in every language.
                Dim nIdx As Integer = Me.cbValues.SelectedIndex

                Me.cbValues.DataSource = New BindingSource(m_oGetListFunction(), Nothing)

                Me.cbValues.SelectedIndex = nIdx
            End If
        End If

        If m_strUnitId <> "" Then
            Me.lblUnit.Text = CFRessourcenmanager.GetInstance().GetText(m_strUnitId, CFRessourcenmanager.EResourceTypes.ResUnit)
        Else
            Me.lblUnit.Text = m_strUnitDef
        End If
    End Sub


#Region " IMPLEMENT "
    Private m_nDefaultIndex As Integer = 0

    <Browsable(True),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property DefaultIndex As Integer
        Get
            Return m_nDefaultIndex
        End Get
        Set(value As Integer)
            m_nDefaultIndex = value
        End Set
    End Property

#End Region

#Region " MultiInout "

    ''' <summary>
    ''' Show1 and Show2 satisfy the interface but have no effect: both always read True and their
    ''' setters ignore the value.
    ''' </summary>
    Public Property Show1 As Boolean Implements IInput.Show1
        Get
            Return True
        End Get
        Set(value As Boolean)

        End Set
    End Property

    Public Property Show2 As Boolean Implements IInput.Show2
        Get
            Return True
        End Get
        Set(value As Boolean)

        End Set
    End Property

#End Region

#Region "IInputUnit"


    Protected m_strUnitId As String = ""
    Protected m_strUnitDef As String = ""

    Public Property UnitDef As String
        Get
            Return m_strUnitDef
        End Get
        Set(value As String)
            m_strUnitDef = value
        End Set
    End Property

    Public Property UnitId As String
        Get
            Return m_strUnitId
        End Get
        Set(value As String)
            m_strUnitId = value
        End Set
    End Property


#End Region

#Region " IInput"
    Public Sub EnableEdit(ByVal i_bEnable As Boolean, ByVal i_bMust As Boolean, Optional ByVal i_bHideWhenDisabled As Boolean = False)
        Me.cbValues.Enabled = i_bEnable

        If i_bEnable Then

            If (i_bMust) Then
                ' The three background colours distinguish a required field, an optional field and
                ' a disabled field.
                Me.cbValues.BackColor = DEF_COLOR_MUST
            Else
                Me.cbValues.BackColor = DEF_COLOR_ENABLED
            End If
        Else
            Me.cbValues.BackColor = DEF_COLOR_DISABLED
        End If

        ' The control is hidden only when the caller asks for it and editing is off; in every
        ' other case it is made visible again.
        If i_bHideWhenDisabled = True Then
            Me.Visible = i_bEnable
        Else
            Me.Visible = True
        End If

    End Sub

    Public Function ValidateInput() As Boolean Implements IInput.ValidateInput
        ' A disabled combo box always passes, so required checks apply only to inputs the user can
        ' edit.
        If Me.cbValues.Enabled = False Then
            Return True
        End If

        If IsNothing(Me.cbValues.SelectedItem) = False Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function SetDefault() As Boolean Implements IInput.SetDefault
        ' An empty list is left alone, but the result is True in both cases.
        If Me.cbValues.Items.Count > 0 Then
            Me.cbValues.SelectedIndex = m_nDefaultIndex
        End If

        Return True
    End Function

#End Region


    Public ReadOnly Property Values As ComboBox
        Get
            Return Me.cbValues
        End Get
    End Property

End Class
