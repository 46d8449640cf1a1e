Imports System.ComponentModel

''' <summary>
''' Combobox
''' </summary>
''' <remarks></remarks>
Public Class UInputCombo
    Inherits UInputBase
    Implements IInput

    ''' <summary>
    ''' Delegate Function um die Werte der Combobox einzufügen.
    ''' </summary>
    ''' <remarks></remarks>
    Public Delegate Function GetList() As Dictionary(Of Int32, String)

    ''' <summary>
    ''' Speichert default Index.
    ''' </summary>
    ''' <remarks></remarks>
    Private m_nDefaultIndex As Integer = 0

    ''' <summary>
    ''' Speichert die GetList Funktion als Property
    ''' </summary>
    ''' <remarks></remarks>
    Private m_oGetListFunction As GetList

    ''' <summary>
    ''' Initialisierung
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        InitializeComponent()
        PanelMain = tblMain
        LabelDesription = lblDescription
    End Sub

    ''' <summary>
    ''' Gibt die GetList Funktion als Property zurück
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property GetListAsProperty() As GetList
        Get
            Return m_oGetListFunction
        End Get
        Set(ByVal value As GetList)
            m_oGetListFunction = value
            ' Invoke throws if the value is Nothing. Each bound item is a KeyValuePair, so "Value"
            ' is shown and the Int32 "Key" becomes SelectedValue.
            cbValues.DataSource = New BindingSource(m_oGetListFunction.Invoke(), Nothing)
            cbValues.DisplayMember = "Value"
            cbValues.ValueMember = "Key"
        End Set
    End Property

    ''' <summary>
    ''' Updated den Text mit der aktuellen Sprache
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub UpdateLanguage()
        If Not IsNothing(lblDescription) Then
            ' An empty text id means the label uses the fixed default text instead of a resource.
            If Not m_strTextId = "" Then
                lblDescription.Text = CFRessourcenmanager.GetInstance().GetText(m_strTextId, CFRessourcenmanager.EResourceTypes.ResText)
            Else 'für den Fall dass Texte Hardcoded sind
                lblDescription.Text = m_strTextDef
            End If
        End If

        'Combobox neu erstellen um die Sprache zu ändern.
        If cbValues.Items.Count > 0 Then
            If Not IsNothing(m_oGetListFunction) Then
                Dim nOld As Integer = cbValues.SelectedIndex
                ' Rebinding resets the selection, so the old index is reapplied. The reloaded list
                ' must have at least as many entries as before, or this assignment throws.
                cbValues.DataSource = New BindingSource(m_oGetListFunction.Invoke(), Nothing)
                cbValues.SelectedIndex = nOld
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gibt den default Index für die Combobox zurück oder setzt ihn.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property DefaultIndex() As Integer
        Get
            Return m_nDefaultIndex
        End Get
        Set(ByVal value As Integer)
            m_nDefaultIndex = value
        End Set
    End Property


#Region "IInput"


    ''' <summary>
    ''' Always True; the setter ignores its value.
    ''' </summary>
    Public Property Show1() As Boolean Implements IInput.Show1
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property


    ''' <summary>
    ''' Always True; the setter ignores its value.
    ''' </summary>
    Public Property Show2() As Boolean Implements IInput.Show2
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Sub EnableEdit(ByVal i_bEnable As Boolean, ByVal i_bMust As Boolean, Optional ByVal i_bHideWhenDisabled As Boolean = False)
        cbValues.Enabled = i_bEnable

        If i_bEnable Then
            If i_bMust Then
                cbValues.BackColor = DEF_COLOR_MUST
            Else
                cbValues.BackColor = DEF_COLOR_ENABLED
            End If
        Else
            cbValues.BackColor = DEF_COLOR_DISABLED
        End If

        'Anzeigeverhalten
        If i_bHideWhenDisabled Then
            ' When hiding is requested, the control is visible exactly while editing is enabled.
            Me.Visible = i_bEnable
        Else
            Me.Visible = True
        End If
    End Sub

    Public Function ValidateInput() As Boolean Implements IInput.ValidateInput

        ' A disabled combo always passes, even with nothing selected.
        If Not cbValues.Enabled Then
            Return True
        End If

        ' SelectedItem is Nothing only when no entry is chosen, e.g. after a -1 index.
        If Not IsNothing(cbValues.SelectedItem) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function SetDefault() As Boolean Implements IInput.SetDefault
        If cbValues.Items.Count > 0 Then
            ' DefaultIndex is not range-checked: it must be below Items.Count, and -1 clears the
            ' selection.
            cbValues.SelectedIndex = m_nDefaultIndex
        End If

        Return True
    End Function



    ''' <summary>
    ''' Gibt die Combobox zurück um die Werte auszulesen
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Values() As ComboBox
        Get
            Return Me.cbValues
        End Get
    End Property


#End Region

End Class
