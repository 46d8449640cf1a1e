' A user control with two numeric edit boxes, each with its own minimum, maximum, default, enabled
' flag and error provider, plus a unit label. A caller sets the limits through SetLimits or the
' properties, then calls EnableEdit to set each box's enabled state, colour and the control's
' visibility. SetDefault fills the enabled boxes from the stored defaults, and ValidateInput
' checks both boxes. The TextChanged handlers revalidate as the user types, so the error markers
' appear and clear live. The limit fields are shared state, read by validation, SetDefault and the
' error messages alike.
Imports System.ComponentModel

Public Class UInputNumeric
    Inherits UInputBase
    Implements IInput

    ''' <summary>
    ''' Set only through Enable1/Enable2, which also switch the matching edit box; validation and
    ''' SetDefault skip a box whose flag is False.
    ''' </summary>
    Private m_bEnable1 As Boolean
    Private m_bEnable2 As Boolean

    ''' <summary>
    ''' The initializer does not reach the edit boxes; only the BaseType setter copies the type to
    ''' them.
    ''' </summary>
    Private m_oValueType As Type = GetType(Double)
    ''' <summary>
    ''' Ranges are inclusive, so a value equal to Min or Max passes. Nothing checks that Min is at
    ''' most Max; if Min is greater than Max, every non-empty value fails.
    ''' </summary>
    Private m_dblDef1 As Double
    Private m_dblMin1 As Double
    Private m_dblMax1 As Double

    Private m_dblDef2 As Double
    Private m_dblMin2 As Double
    Private m_dblMax2 As Double

    ''' <summary>
    ''' When non-empty, this resource id takes precedence over UnitDef in UpdateLanguage.
    ''' </summary>
    Protected m_strUnitId As String = ""
    Protected m_strUnitDef As String = ""

    Public Sub New()
        InitializeComponent()

        ' Hands the designer's panel and label to the base class through its properties.
        PanelMain = tblMain
        LabelDesription = lblDescription
    End Sub

    <Editor(GetType(UNumericTextBox.ValueTypeEditor), GetType(Drawing.Design.UITypeEditor))> _
    <RefreshProperties(RefreshProperties.All)> _
    <ParenthesizePropertyName(True)> _
    Public Property BaseType() As Type
        Get
            Return m_oValueType
        End Get
        Set(ByVal value As Type)
            ' Both boxes always receive the same type, so they parse and display values alike.
            m_oValueType = value
            edValue1.BaseType = m_oValueType
            edValue2.BaseType = m_oValueType
        End Set
    End Property

    ''' <summary>
    ''' Hidden serialization keeps the designer from writing these limits into form code, so they
    ''' must be set at run time, for example with SetLimits.
    ''' </summary>
    <Browsable(True)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property Def1() As Double
        Get
            Return m_dblDef1
        End Get
        Set(ByVal value As Double)
            m_dblDef1 = value
        End Set
    End Property
    <Browsable(True)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public Property Min1() As Double
        Get
            Return m_dblMin1
        End Get
        Set(ByVal value As Double)
            m_dblMin1 = value
        End Set
    End Property
    <Browsable(True)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public Property Max1() As Double
        Get
            Return m_dblMax1
        End Get
        Set(ByVal value As Double)
            m_dblMax1 = value
        End Set
    End Property
    <Browsable(True)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public Property Def2() As Double
        Get
            Return m_dblDef2
        End Get
        Set(ByVal value As Double)
            m_dblDef2 = value
        End Set
    End Property
    <Browsable(True)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public Property Min2() As Double
        Get
            Return m_dblMin2
        End Get
        Set(ByVal value As Double)
            m_dblMin2 = value
        End Set
    End Property
    <Browsable(True)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public Property Max2() As Double
        Get
            Return m_dblMax2
        End Get
        Set(ByVal value As Double)
            m_dblMax2 = value
        End Set
    End Property

    Public Property UnitDef() As String
        Get
            Return m_strUnitDef
        End Get
        Set(ByVal value As String)
            m_strUnitDef = value
        End Set
    End Property

    Public Property UnitId() As String
        Get
            Return m_strUnitId
        End Get
        Set(ByVal value As String)
            m_strUnitId = value
        End Set
    End Property

    Public Overrides Sub UpdateLanguage() 
        MyBase.UpdateLanguage()

        ' With an id the unit text follows the current language; otherwise the fixed UnitDef text
        ' is shown.
        If (m_strUnitId <> "") Then
            lblUnit.Text = CFRessourcenmanager.GetInstance.GetText(m_strUnitId, CFRessourcenmanager.EResourceTypes.ResUnit)
        Else
            lblUnit.Text = m_strUnitDef
        End If

    End Sub

    ''' <summary>
    ''' Shadows re-exposes the base Show1 so this class can bind it to IInput.Show1; it only
    ''' forwards to the base.
    ''' </summary>
    Public Shadows Property Show1() As Boolean Implements IInput.Show1
        Get
            Return MyBase.Show1
        End Get
        Set(ByVal value As Boolean)
            MyBase.Show1 = value
        End Set
    End Property

    Public Shadows Property Show2() As Boolean Implements IInput.Show2
        Get
            Return MyBase.Show2
        End Get
        Set(ByVal value As Boolean)
            MyBase.Show2 = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the limits, the enabled state is serialized by the designer.
    ''' </summary>
    <Browsable(True)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
     Public Property Enable1() As Boolean
        Get
            Return m_bEnable1
        End Get
        Set(ByVal value As Boolean)
            m_bEnable1 = value
            edValue1.Enabled = m_bEnable1
        End Set
    End Property

    <Browsable(True)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
     Public Property Enable2() As Boolean
        Get
            Return m_bEnable2
        End Get
        Set(ByVal value As Boolean)
            m_bEnable2 = value
            edValue2.Enabled = m_bEnable2
        End Set
    End Property


    ''' <summary>
    ''' Clears both error markers first, so stale errors never survive a change of mode. A disabled
    ''' box is emptied and coloured as disabled. An enabled box is coloured as required or optional.
    ''' </summary>
    Public Sub EnableEdit(ByVal i_bEnable1 As Boolean, ByVal i_bMust1 As Boolean, ByVal i_bEnable2 As Boolean, ByVal i_bMust2 As Boolean, Optional ByVal i_bHideWhenDisabled As Boolean = False)

        erpError1.Clear()
        erpError2.Clear()

        Enable1 = i_bEnable1
        Enable2 = i_bEnable2

        If Enable1 Then
            If i_bMust1 Then
                edValue1.BackColor = DEF_COLOR_MUST
            Else
                edValue1.BackColor = DEF_COLOR_ENABLED
            End If
        Else
            ' Validate1 skips disabled boxes, so clearing the value only keeps an old entry from
            ' showing.
            edValue1.Value = Nothing
            edValue1.BackColor = DEF_COLOR_DISABLED
        End If

        If Enable2 Then
            If i_bMust2 Then
                edValue2.BackColor = DEF_COLOR_MUST
            Else
                edValue2.BackColor = DEF_COLOR_ENABLED
            End If
        Else
            edValue2.Value = Nothing
            edValue2.BackColor = DEF_COLOR_DISABLED
        End If

        ' With hiding on, the control stays visible if at least one box is enabled; (False, _,
        ' False, _, True) hides it. Without hiding, every call makes it visible again.
        If i_bHideWhenDisabled Then
            Me.Visible = Enable1 Or Enable2
        Else
            Me.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The arguments come per box in the order min, max, default.
    ''' </summary>
    Public Sub SetLimits(ByVal i_dblMin1 As Double, ByVal i_dblMax1 As Double, ByVal i_dblDef1 As Double, _
                         ByVal i_dblMin2 As Double, ByVal i_dblMax2 As Double, ByVal i_dblDef2 As Double)
        m_dblMin1 = i_dblMin1
        m_dblMax1 = i_dblMax1
        m_dblDef1 = i_dblDef1
        m_dblMin2 = i_dblMin2
        m_dblMax2 = i_dblMax2
        m_dblDef2 = i_dblDef2
    End Sub

    ''' <summary>
    ''' Indexes 0 to 5 map to Min1, Max1, Def1, Min2, Max2, Def2. A shorter array throws at the
    ''' first missing index, after the earlier fields are already overwritten.
    ''' </summary>
    Public Sub SetLimits(ByVal i_ardblValues() As Double)
        m_dblMin1 = i_ardblValues(0)
        m_dblMax1 = i_ardblValues(1)
        m_dblDef1 = i_ardblValues(2)
        m_dblMin2 = i_ardblValues(3)
        m_dblMax2 = i_ardblValues(4)
        m_dblDef2 = i_ardblValues(5)
    End Sub

    ''' <summary>
    ''' A disabled box passes. An enabled box fails when its text is empty or its value lies outside
    ''' Min1..Max1. For example, with Min1 0 and Max1 10, the value 10 passes and 10.5 fails and
    ''' sets the error marker.
    ''' </summary>
    Private Function Validate1() As Boolean
        If Enable1 Then
            If edValue1.Text = "" Then
                SetError1()
                Return False

            ElseIf CDbl(edValue1.Value) > m_dblMax1 Or CDbl(edValue1.Value) < m_dblMin1 Then
                SetError1()
                Return False
            End If
        End If

        Return True
    End Function

    Private Function Validate2() As Boolean
        If Enable2 Then
            If edValue2.Text = "" Then
                SetError2()
                Return False

            ElseIf CDbl(edValue2.Value) > m_dblMax2 Or CDbl(edValue2.Value) < m_dblMin2 Then
                SetError2()
                Return False
            End If
        End If

        Return True
    End Function

    Public Function ValidateInput() As Boolean Implements IInput.ValidateInput
        ' And is used instead of AndAlso, so both validators run and each invalid box gets its own
        ' marker even when the first one fails.
        Return Validate1() And Validate2()
    End Function

    ''' <summary>
    ''' Always returns True; a disabled box is emptied rather than given its default.
    ''' </summary>
    Public Function SetDefault() As Boolean Implements IInput.SetDefault
        If Enable1 Then
            edValue1.Value = m_dblDef1

        Else : edValue1.Value = Nothing
        End If

        If Enable2 Then
            edValue2.Value = m_dblDef2

        Else : edValue2.Value = Nothing
        End If

        Return True
    End Function

    Private Sub edValue1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles edValue1.TextChanged
        ' On invalid input Validate1 has already set the marker, so this handler only needs to
        ' clear it once the text becomes valid.
        If Validate1() Then
            erpError1.Clear()
        End If
    End Sub

    Private Sub edValue2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles edValue2.TextChanged
        If Validate2() Then
            erpError2.Clear()
        End If
    End Sub

    Private Sub SetError1()
        ' The resource text serves as a format string, with Min1 as argument 0 and Max1 as
        ' argument 1.
        Dim str As String = CFRessourcenmanager.GetInstance.GetText("LblValueRange", CFRessourcenmanager.EResourceTypes.ResText)

        erpError1.SetError(edValue1, String.Format(str, m_dblMin1, m_dblMax1))
    End Sub

    Private Sub SetError2()
        Dim str As String = CFRessourcenmanager.GetInstance.GetText("LblValueRange", CFRessourcenmanager.EResourceTypes.ResText)

        erpError2.SetError(edValue2, String.Format(str, m_dblMin2, m_dblMax2))
    End Sub
End Class
