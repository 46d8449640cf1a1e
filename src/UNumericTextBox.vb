' A WinForms text box that holds a number as either an Integer or a Double and shows it through
' FormatNumber, scaled by a power of ten for Doubles. Focus drives two modes: OnEnter switches to
' edit mode and shows plain raw text, and OnValidating keeps focus until the text parses, then
' formats it again. While editing, the key handlers rebuild the text themselves, and each
' resulting TextChanged parses the text back into the stored value through TryParse. A lock
' counter stops text written by the formatting routines from being parsed back, and
' ValueTypeEditor lets the designer pick the numeric type.
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.ComponentModel

<System.Drawing.ToolboxBitmap(GetType(TextBox))> _
Public Class UNumericTextBox
    Inherits TextBox

    Private m_nDecimalShift As Integer = DEFAULT_DECIMALSHIFT
    Private m_nNumDigitsAfterDecimal As Integer = DEFAULT_NUMDIGITSAFTERDECIMAL
    Private m_sIncludeLeadingDigit As TriState = DEFAULT_INCLUDELEADINGDIGIT
    Private m_sIncludeTrailingDigit As TriState = DEFAULT_INCLUDETRAILINGDIGIT
    Private m_sUseParensForNegativeNumbers As TriState = DEFAULT_USEPARENSFORNEGATIVENUMBERS
    Private m_sGroupDigits As TriState = DEFAULT_GROUPDIGITS
    ''' <summary>
    ''' Selects which backing field below is live; only Int32 and Double are handled, and any other
    ''' type makes Value throw and leaves the text unformatted.
    ''' </summary>
    Private m_oValueType As System.Type = GetType(Double)
    ''' <summary>
    ''' Holds the value when BaseType is Integer; Integer.MinValue marks a cleared value. Switching
    ''' BaseType does not convert between this and the Double field, so each keeps its own last
    ''' value.
    ''' </summary>
    Private m_nValueAsInt As Integer = 0
    ''' <summary>
    ''' Holds the unscaled value when BaseType is Double; NaN marks a cleared value. The display
    ''' shows it multiplied by Factor.
    ''' </summary>
    Private m_dblValueAsDbl As Double = 0.0
    ''' <summary>
    ''' True from OnEnter until a successful OnValidating; while set, the format property setters
    ''' leave the raw text alone so they do not rewrite what the user is typing.
    ''' </summary>
    Private m_bEditMode As Boolean = False

    Public Event NumericValueChanged(ByVal sender As Object, ByVal e As EventArgs)

    Const DEFAULT_DECIMALSHIFT As Integer = 0
    Const DEFAULT_NUMDIGITSAFTERDECIMAL As Integer = 2
    Const DEFAULT_INCLUDELEADINGDIGIT As TriState = TriState.True
    Const DEFAULT_INCLUDETRAILINGDIGIT As TriState = TriState.True
    Const DEFAULT_USEPARENSFORNEGATIVENUMBERS As TriState = TriState.False
    Const DEFAULT_GROUPDIGITS As TriState = TriState.UseDefault

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.WordWrap = False
        Me.ResumeLayout(False)
    End Sub

    ' Hidden properties for insurance...
    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property AcceptsReturn As Boolean

    ''' <summary>
    ''' Like the property above and those below, this is a Shadows auto-property: reads and writes
    ''' through a UNumericTextBox reference go to its own backing field, while code holding a
    ''' TextBox reference still reaches the base member.
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property AcceptsTab As Boolean

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property AutoCompleteCustomSource As Windows.Forms.AutoCompleteStringCollection

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property AutoCompleteMode As Windows.Forms.AutoCompleteMode

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property AutoCompleteSource As Windows.Forms.AutoCompleteSource

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property CharacterCasing As Windows.Forms.CharacterCasing

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property Lines As String()

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property MaxLength As Integer

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property Multiline As Boolean

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property PasswordChar As Char

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property ScrollBars As Windows.Forms.ScrollBars

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property ShortcutsEnabled As Boolean

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property UseSystemPasswordChar As Boolean

    <EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property WordWrap As Boolean

    ' This is shadowed so that setting it calls TryParse
    ' This is interactive, so we don't want to throw an exception if the string is bad...
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Shadows Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal strText As String)
            ' A string that does not parse is ignored and the text stays as it was; a valid one is
            ' stored by TryParse, which raises NumericValueChanged, and is then shown formatted
            ' rather than as given.
            If TryParse(strText) Then SetFormattedText()
        End Set
    End Property

    ''' <summary>
    ''' The WinForms designer calls this and the other ShouldSerialize functions by naming
    ''' convention to decide whether a property is written to designer code; only non-default values
    ''' are written.
    ''' </summary>
    Private Function ShouldSerializeDecimalShift() As Boolean
        Return DecimalShift <> 0
    End Function

    ''' <summary>
    ''' Power of ten between stored and shown Double values; Integer values ignore it. A changed
    ''' value reformats at once unless the user is editing.
    ''' </summary>
    Overridable Property DecimalShift As Integer
        Get
            Return m_nDecimalShift
        End Get
        Set(ByVal value As Integer)
            If value <> m_nDecimalShift Then
                m_nDecimalShift = value
                If Not m_bEditMode Then SetFormattedText()
            End If
        End Set
    End Property

    <Browsable(False)> _
    ReadOnly Property Factor As Double
        Get
            ' For DecimalShift 2 this is 100, so a stored 0.05 is shown as 5.00; a negative shift
            ' such as -1 gives 0.1.
            Return 10.0 ^ DecimalShift
        End Get
    End Property

    <Browsable(False)> _
    Protected ReadOnly Property AllowDecimals As Boolean
        Get
            ' Gates the decimal separator in OnKeyPress: with zero digits after the decimal, that
            ' key does nothing.
            Return m_nNumDigitsAfterDecimal > 0
        End Get
    End Property

    Private Function ShouldSerializeBaseType() As Boolean
        Return BaseType IsNot GetType(Double)
    End Function

    ''' <summary>
    ''' Changing the type neither converts nor reformats the current value; the next formatting
    ''' reads the other backing field. RefreshProperties makes the designer grid refresh, and
    ''' ValueTypeEditor supplies the dropdown.
    ''' </summary>
    <ParenthesizePropertyName(True), RefreshProperties(RefreshProperties.All), Editor(GetType(ValueTypeEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Property BaseType As System.Type
        Get
            Return m_oValueType
        End Get
        Set(ByVal value As System.Type)
            Try
                If value IsNot m_oValueType Then
                    m_oValueType = value
                End If
            Catch exc As Exception
                Throw New Exception(Me.Name & ".set_BaseType; conversion failed for type " & m_oValueType.Name, exc)
            End Try
        End Set
    End Property

    <TypeConverter(GetType(StringConverter))> _
    Property Value As Object
        Get
            ' Returns the stored value unscaled by Factor, boxed as Integer or Double.
            If m_oValueType Is GetType(Int32) Then
                Return m_nValueAsInt
            ElseIf m_oValueType Is GetType(Double) Then
                Return m_dblValueAsDbl
            Else
                Throw New Exception(Me.Name & ".Value; ValueType not defined")
            End If
        End Get
        Set(ByVal value As Object)
            Try
                ' Clearing empties the text first; the TextChanged that follows fails to parse the
                ' empty string and so changes nothing, and the sentinel is then stored. No
                ' NumericValueChanged is raised on this path.
                If value Is Nothing Then
                    MyBase.Text = ""
                    If m_oValueType Is GetType(Int32) Then
                        m_nValueAsInt = Integer.MinValue
                    ElseIf m_oValueType Is GetType(Double) Then
                        m_dblValueAsDbl = Double.NaN
                    Else
                        Throw New Exception(Me.Name & ".Value; ValueType not defined")
                    End If
                Else
                    If m_oValueType Is GetType(Int32) Then
                        ' CType applies Visual Basic conversion rules, so a Double given to an
                        ' Integer box is rounded and a numeric string is parsed; failures surface
                        ' wrapped in the exception below.
                        m_nValueAsInt = CType(value, Integer)
                    ElseIf m_oValueType Is GetType(Double) Then
                        m_dblValueAsDbl = CType(value, Double)
                    Else
                        Throw New Exception(Me.Name & ".Value; ValueType not defined")
                    End If
                    ' The text is formatted before the event, so handlers already see the updated
                    ' text.
                    SetFormattedText()
                    OnValueChanged(New EventArgs)
                End If
            Catch exc As Exception
                Throw New Exception(Me.Name & ".set_Value; conversion failed", exc)
            End Try
        End Set
    End Property

    Private Function ShouldSerializeNumDigitsAfterDecimal() As Boolean
        Return NumDigitsAfterDecimal <> DEFAULT_NUMDIGITSAFTERDECIMAL
    End Function

    Property NumDigitsAfterDecimal As Integer
        Get
            Return m_nNumDigitsAfterDecimal
        End Get
        Set(ByVal value As Integer)
            ' Also sets the rounding used for display and for parsing in TryParse. Unlike
            ' DecimalShift, this reformats even when the value is unchanged.
            m_nNumDigitsAfterDecimal = value
            If Not m_bEditMode Then SetFormattedText()
        End Set
    End Property

    Private Function ShouldSerializeIncludeLeadingDigit() As Boolean
        Return IncludeLeadingDigit <> TriState.True
    End Function

    Property IncludeLeadingDigit As TriState
        Get
            Return m_sIncludeLeadingDigit
        End Get
        Set(ByVal value As TriState)
            m_sIncludeLeadingDigit = value
            If Not m_bEditMode Then SetFormattedText()
        End Set
    End Property

    Private Function ShouldSerializeIncludeTrailingDigit() As Boolean
        Return IncludeTrailingDigit <> TriState.True
    End Function

    Property IncludeTrailingDigit As TriState
        Get
            Return m_sIncludeTrailingDigit
        End Get
        Set(ByVal value As TriState)
            m_sIncludeTrailingDigit = value
            If Not m_bEditMode Then SetFormattedText()
        End Set
    End Property

    Private Function ShouldSerializeUseParensForNegativeNumbers() As Boolean
        Return UseParensForNegativeNumbers <> TriState.False
    End Function

    Property UseParensForNegativeNumbers As TriState
        Get
            Return m_sUseParensForNegativeNumbers
        End Get
        Set(ByVal value As TriState)
            m_sUseParensForNegativeNumbers = value
            If Not m_bEditMode Then SetFormattedText()
        End Set
    End Property

    Private Function ShouldSerializeGroupDigits() As Boolean
        Return GroupDigits <> TriState.UseDefault
    End Function

    Property GroupDigits As TriState
        Get
            Return m_sGroupDigits
        End Get
        Set(ByVal value As TriState)
            m_sGroupDigits = value
            If Not m_bEditMode Then SetFormattedText()
        End Set
    End Property

    Public Shadows Sub Clear()
        ' Goes through Value, so the text is emptied and the sentinel stored.
        Value = Nothing
    End Sub

    Public Function IsValid() As Boolean
        ' A successful parse here also stores the value and raises NumericValueChanged, so this is
        ' more than a check.
        Return TryParse(MyBase.Text)
    End Function

    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)
        m_bEditMode = True
        ' Raw text drops grouping and parentheses so the user edits a plain number that TryParse
        ' accepts; the whole text is selected so typing replaces it.
        SetRawText()
    End Sub

    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnValidating(e)
        ' Cancelling keeps focus in the box while the text does not parse, so edit mode stays on;
        ' an empty box also cancels.
        If Not CanParse(MyBase.Text) Then
            e.Cancel = True
        End If
        If e.Cancel = False Then
            m_bEditMode = False
            SetFormattedText()
        End If
    End Sub

    Private Function CanParse(ByVal i_strValue As String) As Boolean
        ' Unlike TryParse, this only tests the text and stores nothing; types other than Int32 and
        ' Double always pass.
        If m_oValueType Is GetType(Int32) Then Return Integer.TryParse(i_strValue, 0)
        If m_oValueType Is GetType(Double) Then Return Double.TryParse(i_strValue, 0.0)
        Return True
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Text and selection are captured before the base handler runs, so the Delete handling
        ' below works from the state the key acted on.
        Dim str As String = MyBase.Text
        Dim pos As Integer = SelectionStart
        Dim len As Integer = SelectionLength

        MyBase.OnKeyDown(e)

        ' Only Delete is handled here; other keys, Ctrl+C included, are left to TextBox. Delete is
        ' done by hand because OnKeyPress blocks direct edits and Delete produces no KeyPress.
        Select Case (e.KeyCode)
            Case Keys.C
                If e.Control Then
                    ' OK
                End If
                Exit Sub
            Case Keys.Delete
                ' Fall through
            Case Else
                Exit Sub
        End Select

        ' Handle Del key...

        e.Handled = True
        ' With a selection, the selected text is removed and the caret stays at its start;
        ' otherwise the character after the caret goes, and at the end of the text nothing
        ' changes. Each write to MyBase.Text runs OnTextChanged and so TryParse.
        If SelectionLength > 0 Then
            ' delete selection
            MyBase.Text = str.Remove(pos, len)
            len = 0
        ElseIf SelectionStart < str.Length Then
            ' delete next character
            MyBase.Text = str.Remove(SelectionStart, 1)
        End If

        ' Writing MyBase.Text resets the selection, so the captured caret and length are put back.
        SelectionStart = pos
        SelectionLength = len
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        Dim str As String = MyBase.Text
        Dim pos As Integer = SelectionStart
        Dim len As Integer = SelectionLength

        Select Case (e.KeyChar)
            ' Keys.A minus Keys.A plus one gives 1, and C, V and X likewise give 3, 22 and 24, the
            ' control characters KeyPress reports for Ctrl+A, C, V and X. These pass through to
            ' TextBox; every other character is marked handled so TextBox never inserts it, and
            ' the cases below rebuild the text instead.
            Case ChrW(CInt(Keys.A) + 1 - CInt(Keys.A)), ChrW(CInt(Keys.C) + 1 - CInt(Keys.A)), ChrW(CInt(Keys.V) + 1 - CInt(Keys.A)), ChrW(CInt(Keys.X) + 1 - CInt(Keys.A))
                ' Allow Ctrl-A, -C, -V, -X

            Case Else
                e.Handled = True
        End Select

        MyBase.OnKeyPress(e)

        Select Case (e.KeyChar)
            Case ChrW(Keys.Back)
                ' Backspace removes the selection, or else the character before the caret and
                ' moves the caret back one; at position 0 with no selection nothing changes.
                If len > 0 Then
                    str = str.Remove(pos, len)
                    len = 0
                ElseIf pos > 0 Then
                    str = str.Remove(pos - 1, 1)
                    pos -= 1
                End If

            ' The minus key toggles the sign wherever the caret is: it removes every negative sign
            ' or prepends one, shifting the caret by one so it stays beside the same digit.
            Case Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign
                If str.IndexOf(Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign) >= 0 Then
                    ' Remove neg symbol
                    str = str.Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign, "")
                    If pos > 0 Then
                        pos -= 1
                    End If
                Else
                    ' Add neg symbol
                    str = Globalization.CultureInfo.CurrentCulture.NumberFormat.NegativeSign & str
                    pos += 1
                End If

            Case Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                ' Only one decimal separator is allowed, and none when AllowDecimals is false; the
                ' key then does nothing.
                If (AllowDecimals) AndAlso (str.IndexOf(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) < 0) Then
                    If len > 0 Then
                        ' Replace selection with decimal
                        str = str.Substring(0, pos) & e.KeyChar & str.Substring(pos + len)
                        pos += 1
                        len = 0
                    Else
                        ' Add decimal
                        str = str.Insert(pos, e.KeyChar)
                        pos += 1
                    End If
                End If

            ' A digit replaces the selection or is inserted at the caret, which ends up just after
            ' it. Example: 1234 with 23 selected and 9 typed gives 194 with the caret at 2.
            Case "0"c To "9"c
                If len > 0 Then
                    ' Replace selection with a digit
                    str = str.Substring(0, pos) & e.KeyChar & str.Substring(pos + len)
                    pos += 1
                    len = 0
                Else
                    ' Add digit
                    str = str.Insert(pos, e.KeyChar)
                    pos += 1
                End If
        End Select

        ' Only a changed string is written back; writing it runs OnTextChanged, which parses it,
        ' and the caret and selection computed above are then applied. Other characters leave the
        ' text unchanged.
        If str <> MyBase.Text Then
            MyBase.Text = str
            SelectionStart = pos
            SelectionLength = len
            e.Handled = True
        End If
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        ' m_nLock reaches 1 here only for text changes made outside SetRawText and
        ' SetFormattedText, such as by the key handlers, Text or TextBox itself; those are parsed,
        ' while text written by the two formatting routines, which already hold the lock, is not
        ' parsed back into the value. Text that fails to parse leaves the stored value unchanged.
        m_nLock += 1
        If m_nLock = 1 Then TryParse(MyBase.Text)
        m_nLock -= 1
        MyBase.OnTextChanged(e)
    End Sub

    Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
        RaiseEvent NumericValueChanged(Me, e)
    End Sub


    ' ------------------------------
    Public Sub New()
        InitializeComponent()
        ' With the defaults this shows zero with two decimals, for example 0.00 in a culture using
        ' a period.
        SetFormattedText()
    End Sub

    Private Sub SetRawText()
        ' The lock keeps OnTextChanged from parsing this text back into the value.
        Me.m_nLock += 1
        If m_oValueType Is GetType(Double) Then
            ' Raw text keeps the leading digit but never uses parentheses or grouping, so a stored
            ' 1234.5 with DecimalShift 0 and two decimals shows as 1234.50 rather than a grouped
            ' form.
            MyBase.Text = FormatNumber(Math.Round(m_dblValueAsDbl * Me.Factor, Me.NumDigitsAfterDecimal), Me.NumDigitsAfterDecimal, TriState.True, TriState.False, TriState.False)
        Else
            MyBase.Text = FormatNumber(m_nValueAsInt, 0, TriState.True, TriState.False, TriState.False)
        End If
        Me.SelectionStart = 0
        Me.SelectionLength = MyBase.Text.Length
        Me.m_nLock -= 1
    End Sub

    ''' <summary>
    ''' Nesting counter shared by SetRawText, SetFormattedText and OnTextChanged; OnTextChanged uses
    ''' its value to decide whether text is parsed.
    ''' </summary>
    Private m_nLock As Integer = 0

    Private Sub SetFormattedText()
        m_nLock += 1
        If m_oValueType Is GetType(Double) Then
            Dim sText As String
            ' Rounding comes before FormatNumber: a stored 0.01234 with DecimalShift 3 and two
            ' decimals is shown as 12.34.
            sText = FormatNumber(Math.Round(m_dblValueAsDbl * Me.Factor, Me.NumDigitsAfterDecimal), NumDigitsAfterDecimal, IncludeLeadingDigit, UseParensForNegativeNumbers, GroupDigits)

            If NumDigitsAfterDecimal > 0 AndAlso IncludeTrailingDigit = TriState.False Then
                ' Need to trim the trailing 0s
                If UseParensForNegativeNumbers = TriState.True AndAlso sText.EndsWith(")") Then
                    ' With parentheses the zeros sit before the closing bracket, so (1.50) becomes
                    ' (1.5); otherwise 1.50 becomes 1.5. Only zeros are trimmed, so trimming stops
                    ' at the first other character.
                    While sText.EndsWith("0)")
                        sText = sText.Substring(0, sText.Length - 2) & ")"
                    End While
                Else
                    While sText.EndsWith("0")
                        sText = sText.Substring(0, sText.Length - 1)
                    End While
                End If
            End If

            MyBase.Text = sText
        ElseIf m_oValueType Is GetType(Integer) Then
            ' The Integer path ignores DecimalShift and always shows no decimals.
            MyBase.Text = FormatNumber(m_nValueAsInt, 0, IncludeLeadingDigit, UseParensForNegativeNumbers, GroupDigits)
        End If
        m_nLock -= 1
    End Sub

    Protected Function TryParse(ByVal i_strValue As String) As Boolean
        Dim nNewInt As Integer = 0
        Dim dblNewDbl As Double = 0.0
        If m_oValueType Is GetType(Int32) Then
            ' On failure nothing is stored and no event is raised, so the previous value stays.
            If Not Integer.TryParse(i_strValue, nNewInt) Then Return False
            m_nValueAsInt = nNewInt
        ElseIf m_oValueType Is GetType(Double) Then
            If Not Double.TryParse(i_strValue, dblNewDbl) Then Return False
            ' The stored value is the typed number divided by Factor; rounding keeps DecimalShift
            ' extra digits so the display can recover it. With DecimalShift 3 and 2 decimals,
            ' "12.34" is stored as 0.01234, rounded to 5 digits. Math.Round only accepts 0 to 15
            ' digits, so a negative sum rounds to whole numbers and the sum must stay below 16.
            dblNewDbl = Math.Round(dblNewDbl / Me.Factor, Math.Max(0, m_nNumDigitsAfterDecimal + m_nDecimalShift))
            m_dblValueAsDbl = dblNewDbl
        End If
        ' Raised on every successful parse, even when the number is unchanged.
        OnValueChanged(New EventArgs)
        Return True
    End Function

    ''' <summary>
    ''' Designer dropdown contents: each entry pairs a display name with the type it selects.
    ''' </summary>
    Private Class ValueTypeList
        Inherits ListBox

        Public Sub New()
            Items.Add(New KeyValuePair(Of String, System.Type)("Integer", GetType(Integer)))
            Items.Add(New KeyValuePair(Of String, System.Type)("Double", GetType(Double)))
            Me.DisplayMember = "Key"
            Me.ValueMember = "Value"
        End Sub

        Public ReadOnly Property SelectedType() As System.Type
            Get
                ' Casts the selected entry; EditValue reads this only after checking that an item
                ' is selected.
                Return CType(Me.SelectedItem, KeyValuePair(Of String, System.Type)).Value
            End Get
        End Property
    End Class

    ' This class allows you to choose the value to display in the dropdown listbox.
    Public Class ValueTypeEditor
        Inherits System.Drawing.Design.UITypeEditor

        ''' <summary>
        ''' One list instance serves every edit made through this editor instance, so its last
        ''' selection remains.
        ''' </summary>
        Private WithEvents oList As New ValueTypeList
        Private edSvc As System.Windows.Forms.Design.IWindowsFormsEditorService
        Private selectedType As System.Type

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return Drawing.Design.UITypeEditorEditStyle.DropDown
        End Function

        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object
            ' The editor service is kept in a field so the selection handler can close the
            ' dropdown.
            edSvc = CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)), System.Windows.Forms.Design.IWindowsFormsEditorService)

            If edSvc IsNot Nothing Then
                ' DropDownControl blocks until the dropdown closes; the selected type is returned
                ' if the list has one, otherwise the value passed in, which is also returned when
                ' no service is available.
                edSvc.DropDownControl(oList)
                If oList.SelectedItem IsNot Nothing Then Return oList.SelectedType
            End If
            Return value
        End Function

        Private Sub oList_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles oList.SelectedValueChanged
            ' Picking an entry closes the dropdown at once, which ends DropDownControl in
            ' EditValue.
            edSvc.CloseDropDown()
        End Sub
    End Class
End Class
