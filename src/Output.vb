Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml

''' <summary>
''' Common class for output of a single topic with colored and formatted text. Nearly all parts of the ouput are managed here (adding and formatting text, inserting hints).
''' </summary>
''' <remarks>There remain some parts that have not yet been moveded to here.</remarks>
Public Class CFRichTextBoxBase

    ''' <summary>Available colors for output text</summary>
    Public Enum EColor

        ''' <summary>Normal color for output text "Black"</summary>
        Normal

        ''' <summary>Red color for output text</summary>
        Red

        ''' <summary>Blue color for output text</summary>
        Blue

    End Enum

    ''' <summary>Available fonts for output text</summary>
    Public Enum EFont

        ''' <summary>Normal font for output</summary>
        Normal

        ''' <summary>Bold font for output</summary>
        Bold

    End Enum

    #Region " Protected members "

    ''' <summary>Index of UI control on output form</summary>
    Protected m_nTabIndex As Integer

    ''' <summary>Rich text box for output</summary>
    Protected WithEvents m_rtbText As RichTextBox = Nothing

    ''' <summary>Resource type to load text from and for formatting (font, colors, tabs)</summary>
    Protected m_eResType As CFRessourcenmanager.EResourceTypes

    ''' <summary>Fonts, buffered in an array (declared in base class)</summary>
    Protected m_oFonts() As Font
    ''' <summary>Direct access to normal font</summary>
    Protected m_oFontNormal As Font
    ''' <summary>Direct access to bold font</summary>
    Protected m_oFontBold As Font
    ''' <summary>Direct access to bold blue font</summary>
    Protected m_oFontBoldBlue As Font
    ''' <summary>Direct access to bold red font</summary>
    Protected m_oFontBoldRed As Font

    ''' <summary>Tab setup that is used to set tabs in current output</summary>
    Protected m_rgnTabs() As Integer = Nothing

    ''' <summary>Buffer with result from calculation</summary>
    Protected m_oResult As CFCalculate.TResult

    #End Region

    #Region " Ctrl & Dispose "

    ''' <summary>Set main control data and resource type</summary>
    Public Sub New(ByVal i_nTabIndex As Integer, ByRef io_rtbText As RichTextBox, ByVal i_eResType As CFRessourcenmanager.EResourceTypes)

        Me.m_nTabIndex = i_nTabIndex
        Me.m_rtbText = io_rtbText
        Me.m_eResType = i_eResType

        ReDim Me.m_oFonts(1)
        ' Both fonts copy family and size from the box's font at construction, so later changes to
        ' the box font are not picked up. Index 0 is regular and index 1 bold, matching the order
        ' of EFont as AddText uses it.
        Me.m_oFonts(0) = New Font(Me.m_rtbText.Font.FontFamily, Me.m_rtbText.Font.Size)
        Me.m_oFonts(1) = New Font(Me.m_rtbText.Font.FontFamily, Me.m_rtbText.Font.Size, FontStyle.Bold)

    End Sub

    #End Region

    #Region " Code File Region "

    #Region " Main LockUpdates "

    ' Copy from luv_Import.vb: Suppress flickering during FillData() !
  #Region " Win32 calls "

    ' SendMessage method for locking box contents set with WM_SETREDRAW. Also see the API documentation.
    Declare Auto Function SendMessage Lib "user32" Alias "SendMessage" (ByVal handle As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer

    Private Const WM_SETREDRAW As Long = &HB

    Private Declare Function RedrawWindow Lib "user32" Alias _
        "RedrawWindow" (ByVal hWnd As Long, ByRef lpRect As Long, _
        ByVal hRegion As Long, ByVal RDW_RedrawFlags As Long) As Long

    Const RDW_ERASE As Long = &H4
    Const RDW_INVALIDATE As Long = &H1
    Const RDW_ALLCHILDREN As Long = &H80
    Const RDW_UPDATENOW As Long = &H100

  #End Region

#End Region

#End Region

    ''' <summary>Provides access to tab index</summary>
    Public Overridable ReadOnly Property TabIndex() As Integer
        Get
            Return Me.m_nTabIndex
        End Get
    End Property

    ''' <summary>Provides access to corresponing control</summary>
    Public Overridable ReadOnly Property RtbTextBox() As RichTextBox
        Get
            Return Me.m_rtbText
        End Get
    End Property

    ''' <summary>Provides access to resource type</summary>
    Public Overridable ReadOnly Property ResType() As CFRessourcenmanager.EResourceTypes
        Get
            Return Me.m_eResType
        End Get
    End Property

    ''' <summary>Clears all entries</summary>
    Public Sub Clear()

        ' Removes the text only; the tab setup and the stored result are kept.
        Me.m_rtbText.Clear()

  End Sub

    ''' <summary>Sets the tab setup by the given int array</summary>
  Public Sub SetTabs(ByVal i_arnTabs() As Integer)

        Me.m_rgnTabs = i_arnTabs

  End Sub

#Region " Public LockUpdates / UnlockUpdates "

    ''' <summary>Lock updates to gain visible performance (prevnt visible start during writing)</summary>
    Public Overridable Sub LockUpdates()

        ' Every call must be paired with UnlockUpdates, because while redraw is off the box paints
        ' nothing at all. Reading Handle creates the window handle if it does not exist yet.
        If Not IsNothing(m_rtbText) Then
            ' Stop redrawing: 
            SendMessage(Me.m_rtbText.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        End If

    End Sub

    ''' <summary>Unlock updates</summary>
    Public Overridable Sub UnlockUpdates()

        If Not IsNothing(m_rtbText) Then
            ' Allow redrawing:
            SendMessage(Me.m_rtbText.Handle, WM_SETREDRAW, 1, IntPtr.Zero)
            ' WM_SETREDRAW only re-enables drawing and does not repaint, so the box is invalidated
            ' to show the text written while it was locked.
            Me.m_rtbText.Invalidate(True)
        End If

    End Sub

#End Region

#Region " GetText "

    ''' <summary>Get a text from resource (CFRessourcenmanager), based on m_eResType</summary>
    Protected Function GetText(ByVal i_strTextId As String) As String

        Dim strText As String
        strText = CFRessourcenmanager.GetInstance().GetText(i_strTextId, Me.ResType)
        If IsNothing(strText) Then

        End If

        Return strText

    End Function

    ''' <summary>Get a text from resource (CFRessourcenmanager), explicitly set i_eResType</summary>
    ''' <remarks>Is needed for simulating fixed output texts for debugging/testing of milestones</remarks>
    Protected Function GetText(ByVal i_strTextId As String, ByVal i_eResType As CFRessourcenmanager.EResourceTypes) As String

        Dim strText As String
        strText = CFRessourcenmanager.GetInstance().GetText(i_strTextId, i_eResType)
        If IsNothing(strText) Then

        End If

        Return strText

    End Function

#End Region

#Region " Add all common types of output "

    ''' <summary>Add a NOT IMPLEMENTED warning</summary>
    Protected Function AddNotImplemented() As Boolean

        ' Always taken from ResText, whatever resource type this pane uses, and written bold red
        ' on its own line.
        AddText(CFRessourcenmanager.GetInstance().GetText("MsgNotImplemented", CFRessourcenmanager.EResourceTypes.ResText), EFont.Bold, EColor.Red, True)

        Return True

    End Function

    ''' <summary>Add a carriage return line feed</summary>
    ''' <remarks>Does nothing but entering an return / new line.</remarks>
    Protected Function AddCrLf() As Boolean

        ' The empty append still sets the normal font and the normal colour.
        AddText("", EFont.Normal, EColor.Normal, True)

        Return True

    End Function

#Region " Add Id text, Id text with value "

    ''' <summary>Get text With given ID And give it to output</summary>
    ''' <remarks>
    ''' Get text With given ID And give it to output
    ''' </remarks>
    Protected Function AddIdText(ByVal i_strTextId As String, _
        Optional ByVal i_eFont As CFRichTextBoxBase.EFont = EFont.Normal, _
        Optional ByVal i_eColor As EColor = EColor.Normal, _
        Optional ByVal i_bUseCRLF As Boolean = True, _
        Optional ByVal i_bReplaceCrLfPlaceHolder As Boolean = True) As String

        Dim strOutput As String
        strOutput = GetText(i_strTextId)

        ' HINWEIS: Dieser Code willentlich zur Vermeidung von Problemen 
        '          oder unerwünschten Formatierungen in der Ausgabe hinzugefügt.
        '           Er berücksichtigt ausdrücklich NICHT den Fall, wenn wir
        '           eine echte Formatierung in den XML-Ressourcen-Texten haben
        '           wollen, wie z. B. Zeilenumbrüche.
        ' Wir ersetzen hier den Marker der dafür in die XML-Ressourcentexte
        ' eingefügt wurde (CCommon.CRLF_PLACEHOLDER) mit echten carriage returns.
        If i_bReplaceCrLfPlaceHolder Then
            ' On by default. The obsolete overload taking a resource type never replaces the
            ' placeholder.
            strOutput = strOutput.Replace(CCommon.CRLF_PLACEHOLDER, vbCrLf)
        End If

        Return AddText(strOutput, i_eFont, i_eColor, i_bUseCRLF)

    End Function

    ''' <summary>Get text With given ID from given resource type And give it to output</summary>
    <Obsolete("use AddIdText without i_eResType instead")> _
    Protected Function AddIdText(ByVal i_strTextId As String, _
        ByVal i_eResType As CFRessourcenmanager.EResourceTypes, _
        Optional ByVal i_eFont As CFRichTextBoxBase.EFont = EFont.Normal, _
        Optional ByVal i_eColor As EColor = EColor.Normal, _
        Optional ByVal i_bUseCRLF As Boolean = True) As String

        Dim strOutput As String
        strOutput = GetText(i_strTextId, i_eResType)
        Return AddText(strOutput, i_eFont, i_eColor, i_bUseCRLF)

    End Function

    ''' <summary>Get text With given ID And give it to output, apply i_eFormat o the given value</summary>
    Protected Function AddIdTextWithValue(ByVal i_strTextId As String, _
        ByVal i_oValue As Object, _
        ByVal i_eFormat As CFormatHelper.EFormat, _
        Optional ByVal i_eFont As EFont = EFont.Normal, _
        Optional ByVal i_eColor As EColor = EColor.Normal, _
        Optional ByVal i_bUseCRLF As Boolean = True) As String

        Dim strValue As String
        If IsNothing(i_oValue) Then
            strValue = ""
        Else
            strValue = CFormatHelper.Format(i_oValue, i_eFormat)
        End If
        Dim strOutput As String = GetText(i_strTextId)
        ' The resource text takes the value as {0}. A Nothing value gives an empty placeholder.
        strOutput = String.Format(strOutput, strValue)
        Return AddText(strOutput, i_eFont, i_eColor, i_bUseCRLF)

    End Function

    ''' <summary>Get text With given ID And give it to output, read value from result as given and apply i_eFormat to it</summary>
    Protected Function AddIdTextWithValue(ByVal i_strTextId As String, _
        ByVal i_strValueFromResult As String, _
        ByVal i_eFormat As CFormatHelper.EStdFormat, _
        Optional ByVal i_eFont As EFont = EFont.Normal, _
        Optional ByVal i_eColor As EColor = EColor.Normal, _
        Optional ByVal i_bUseCRLF As Boolean = True) As String

        Dim strValue As String
        If IsNothing(i_strValueFromResult) Then
            strValue = ""
        Else
            strValue = CFormatHelper.Format(m_oResult.oResults.Value(i_strValueFromResult), i_eFormat)
        End If
        Dim strOutput As String = GetText(i_strTextId)
        strOutput = String.Format(strOutput, strValue)
        Return AddText(strOutput, i_eFont, i_eColor, i_bUseCRLF)

    End Function

    ''' <summary>Get text With given ID And give it to output, read value1 from result as given and apply i_eFormat1, read value2 from result as given and apply i_eFormat2</summary>
    Protected Function AddIdTextWithValue(ByVal i_strTextId As String, _
        ByVal i_strValue1FromResult As String, _
        ByVal i_eFormat1 As CFormatHelper.EFormat, _
        ByVal i_strValue2FromResult As String, _
        ByVal i_eFormat2 As CFormatHelper.EStdFormat, _
        Optional ByVal i_eFont As EFont = EFont.Normal, _
        Optional ByVal i_eColor As EColor = EColor.Normal, _
        Optional ByVal i_bUseCRLF As Boolean = True) As String

        Dim strValue1 As String
        If IsNothing(i_strValue1FromResult) Then
            strValue1 = ""
        Else
            strValue1 = CFormatHelper.Format(m_oResult.oResults.Value(i_strValue1FromResult), i_eFormat1)
        End If

        Dim strValue2 As String
        If IsNothing(i_strValue2FromResult) Then
            strValue2 = ""
        Else
            strValue2 = CFormatHelper.Format(m_oResult.oResults.Value(i_strValue2FromResult), i_eFormat2)
        End If

        Dim strOutput As String = GetText(i_strTextId)
        ' {0} receives the first result value and {1} the second; a Nothing key gives an empty
        ' string in its place.
        strOutput = String.Format(strOutput, strValue1, strValue2)
        Return AddText(strOutput, i_eFont, i_eColor, i_bUseCRLF)

    End Function

    ''' <summary>Get text With given ID And give it to output, read value as given and apply i_eFormat to it</summary>
    Protected Function AddIdTextWithValue(ByVal i_strTextId As String, _
        ByVal i_strValue As String, _
        ByVal i_eFormat As CFormatHelper.EFormat, _
        Optional ByVal i_eFont As EFont = EFont.Normal, _
        Optional ByVal i_eColor As EColor = EColor.Normal, _
        Optional ByVal i_bUseCRLF As Boolean = True) As String

        ' A String argument with EFormat binds to this overload rather than to the Object one. It
        ' is therefore read as a result key, so literal text must be passed with DIRECT.
        Dim strValue As String
        If IsNothing(i_strValue) Then
            strValue = ""
        Else
            If i_eFormat = CFormatHelper.EFormat.DIRECT Then
                strValue = i_strValue
            ElseIf i_eFormat = CFormatHelper.EFormat.E Then
                ' Alle trenner myssen als Ressource bereit stehen, deshalb wird hier wenn himplementiert ein catch-all einbebaut.
                strValue = ""
            Else
                ' Any other format reads the named value from the result and formats it. E always
                ' yields an empty value.
                strValue = CFormatHelper.Format(m_oResult.oResults.Value(i_strValue), i_eFormat)
            End If

        End If
        Dim strOutput As String = GetText(i_strTextId)
        strOutput = String.Format(strOutput, strValue)
        Return AddText(strOutput, i_eFont, i_eColor, i_bUseCRLF)

    End Function

    ''' <summary>Get text With given ID from given resource type And give it to output, apply i_eFormat o the given value</summary>
    <Obsolete("use AddIdTextWithValue without i_eResType instead")> _
    Protected Function AddIdTextWithValue(ByVal i_strTextId As String, _
        ByVal i_eResType As CFRessourcenmanager.EResourceTypes, _
        ByVal i_oValue As Object, _
        ByVal i_eFormat As CFormatHelper.EFormat, _
        Optional ByVal i_eFont As EFont = EFont.Normal, _
        Optional ByVal i_eColor As EColor = EColor.Normal, _
        Optional ByVal i_bUseCRLF As Boolean = True) As String

        Dim strValue As String = CFormatHelper.Format(i_oValue, i_eFormat)
        Dim strOutput As String = GetText(i_strTextId, i_eResType)
        strOutput = String.Format(strOutput, strValue)
        Return AddText(strOutput, i_eFont, i_eColor, i_bUseCRLF)

    End Function

    ''' <summary>Use to output the value With following id text (for example 100 Kelvin)</summary>
    ''' <remarks>Had been used in Heizkreis, which had already changed to the newer approach.</remarks>
    <Obsolete("use AddIdTextWithValue instead")> _
    Protected Function AddValueWithIdText(ByVal i_strValue As String, _
        ByVal i_eFormat As CFormatHelper.EFormat, _
        Optional ByVal i_eFont As EFont = EFont.Normal, _
        Optional ByVal i_eColor As EColor = EColor.Normal, _
        Optional ByVal i_bUseCRLF As Boolean = True) As String

        Dim strValue As String
        If i_eFormat = CFormatHelper.EFormat.DIRECT Then
            strValue = i_strValue
        ElseIf i_eFormat = CFormatHelper.EFormat.E Then
            strValue = ""
        Else
            ' Unlike the other overloads this reads through Item. The value name also serves as
            ' the text id suffix through GetTextIdForValue.
            strValue = CFormatHelper.Format(m_oResult.oResults.Item(i_strValue), i_eFormat)
        End If
        ' Bis jetzt stimmen bei diesem Aufruf value Name und ResName überein
        ' deswegen wurd i_strValue an GetTextIdForValue auch als i_strResource übergeben
        Dim strOutput As String = GetText(GetTextIdForValue(i_strValue))
        strOutput = String.Format(strOutput, strValue)

        Return AddText(strOutput, i_eFont, i_eColor, i_bUseCRLF)

    End Function

    ''' <summary>Get texts With given ID And give them to output, read values from results as given and apply i_eFormat to it</summary>
    Protected Function AddIdTextWithValues(ByVal i_strTextId As String, _
        ByVal i_eFormat As CFormatHelper.EFormat, _
        ByVal ParamArray i_oValues() As Object) As String

        ' Every value is formatted with the same i_eFormat and fills {0}, {1}, … in argument
        ' order. The text is always written in normal font, without colour and with a line break.
        Dim aryValues As New List(Of String)
        For Each oValue As Object In i_oValues
            aryValues.Add(CFormatHelper.Format(oValue, i_eFormat))
        Next

        Dim strOutput As String = GetText(i_strTextId)
        strOutput = String.Format(strOutput, aryValues.ToArray())
        Return AddText(strOutput, EFont.Normal, EColor.Normal, True)

    End Function

    ''' <summary>Get texts With given ID from given resource types And give them to output, read values from results as given and apply i_eFormat to it</summary>
    <Obsolete("use AddIdTextWithValues without i_eResType instead")> _
    Protected Function AddIdTextWithValues(ByVal i_strTextId As String, _
        ByVal i_eResType As CFRessourcenmanager.EResourceTypes, _
        ByVal i_eFormat As CFormatHelper.EFormat, _
        ByVal ParamArray i_oValues() As Object) As String

        Dim aryValues As New List(Of String)
        For Each oValue As Object In i_oValues
            aryValues.Add(CFormatHelper.Format(oValue, i_eFormat))
        Next

        Dim strOutput As String = GetText(i_strTextId, i_eResType)
        strOutput = String.Format(strOutput, aryValues.ToArray())
        Return AddText(strOutput, EFont.Normal, EColor.Normal, True)

    End Function


#End Region

    ''' <summary>Output text and apply format settings to it</summary>
    Protected Function AddText(ByVal i_strText As String, _
      Optional ByVal i_eFont As CFRichTextBoxBase.EFont = EFont.Normal, _
      Optional ByVal i_eColor As EColor = EColor.Normal, _
      Optional ByVal i_bUseCRLF As Boolean = True) As String

        ' A zero-length selection at the end makes the following font, colour and tab settings
        ' apply only to the text appended next, never to text already in the box.
        Me.m_rtbText.Select(Me.m_rtbText.TextLength, 0)

        ' Schrift
        '
        Select Case i_eFont
            Case EFont.Normal
                Me.m_rtbText.SelectionFont = Me.m_oFonts(0)
            Case EFont.Bold
                Me.m_rtbText.SelectionFont = Me.m_oFonts(1)
        End Select

        ' Farbe
        '
        Select Case i_eColor
            ' Red and Blue set their colour, and EColor.Normal sets black again.
            Case EColor.Normal
                Me.m_rtbText.SelectionColor = Color.Black
            Case EColor.Red
                Me.m_rtbText.SelectionColor = Color.Red
            Case EColor.Blue
                Me.m_rtbText.SelectionColor = Color.Blue
        End Select

        ' Once SetTabs has been called, these tab stops apply to every later append; Clear does
        ' not reset them.
        If Not IsNothing(Me.m_rgnTabs) Then
            Me.m_rtbText.SelectionTabs = Me.m_rgnTabs
        End If

        Dim strOut As String

        ' Resource texts carry tabs as the two literal characters backslash and t, because VB
        ' strings have no escape sequences. They become real tab characters here, and AddHinweis
        ' relies on this for its "\t{0}" lines.
        strOut = i_strText.Replace("\t", vbTab)
        Me.m_rtbText.AppendText(strOut)
        If i_bUseCRLF Then
            Me.m_rtbText.AppendText(vbCrLf)
        End If

        ' Returns the whole content of the box, not just the text appended by this call.
        Return Me.m_rtbText.Text

    End Function

    ''' <summary>Add (a) value(s) with id</summary>
    Protected Function AddHinweis( _
        ByVal i_strTextId As String, _
        ByVal i_strValue As String, _
        Optional ByVal i_eFont As CFRichTextBoxBase.EFont = EFont.Normal, _
        Optional ByVal i_eColor As EColor = EColor.Normal) As String

        Dim strOutput As String = ""

        ' The result value is either a list of CHinweis or a plain string. Both paths write the id
        ' text only when there is something to show.
        If TypeOf Me.m_oResult.oResults.Value(i_strValue) Is List(Of CFCalculateResults.CHinweis) Then
            Dim arHinweis As List(Of CFCalculateResults.CHinweis) = _
                CType(Me.m_oResult.oResults.Value(i_strValue), List(Of CFCalculateResults.CHinweis))
            If arHinweis.Count > 0 Then
                Dim bIsFirst As Boolean = True
                ' The first hint fills {0} of the id text, and each further hint goes on its own
                ' line behind a leading tab. A blank line follows only when at least one hint was
                ' written, so an empty list writes nothing.
                For Each oHinweis As CFCalculateResults.CHinweis In arHinweis
                    If bIsFirst Then
                        strOutput = AddIdTextWithValue(i_strTextId, oHinweis.Hinweis, CFormatHelper.EFormat.DIRECT, i_eFont, i_eColor, True)
                        bIsFirst = False
                    Else
                        Dim tempHinweis As String = String.Format("\t{0}", oHinweis.Hinweis)
                        strOutput = AddText(tempHinweis, i_eFont, i_eColor, True)
                    End If
                Next
                AddCrLf()
            End If

        Else
            Dim strHinweis As String = CType(Me.m_oResult.oResults.Value(i_strValue), String)
            If strHinweis.Length > 0 Then
                strOutput = AddIdTextWithValue(i_strTextId, strHinweis, CFormatHelper.EFormat.DIRECT, i_eFont, i_eColor, True)
                AddCrLf()
            End If
        End If


        Return strOutput

    End Function


    Protected Function GetTextIdForValue(ByVal i_strValue As String) As String

        Select Case Me.m_eResType
            Case CFRessourcenmanager.EResourceTypes.ResOutputInputData
                ' For example, ResOutputInputData with "Power" gives "InputPower". Other resource
                ' types give an empty id.
                Return String.Format("Input{0}", i_strValue)
            Case CFRessourcenmanager.EResourceTypes.ResOutputTechnicalData
                Return String.Format("TechData{0}", i_strValue)
        End Select

        Return ""

    End Function

#End Region

#Region " m_rtbText LinkClicked "

  Private Sub m_rtbText_LinkClicked(ByVal sender As Object, ByVal e As LinkClickedEventArgs) Handles m_rtbText.LinkClicked

    ' Process.Start hands the link text to the shell, which opens it with the default handler for
    ' its scheme.
    System.Diagnostics.Process.Start(e.LinkText)

  End Sub

#End Region

End Class

''' <summary>Output of general project data</summary>
Public Class CFOutputProjectData
    Inherits CFRichTextBoxBase
    Implements IOutput

#Region " Public Methods "

    ''' <summary>Please the given control data into control data of base class</summary>
    Public Sub New(ByVal i_nTabIndex As Integer, ByVal io_rtbText As RichTextBox)

        MyBase.New(i_nTabIndex, io_rtbText, CFRessourcenmanager.EResourceTypes.ResOutputProjectData)

    End Sub

    ''' <summary>The TabIndex of the Control on Reter</summary>
    Public Overloads Overrides ReadOnly Property TabIndex() As Integer Implements IOutput.TabIndex
        Get
            Return MyBase.TabIndex
        End Get
    End Property

    Public Overloads Overrides ReadOnly Property RtbTextBox() As System.Windows.Forms.RichTextBox Implements IOutput.RtbTextBox
        Get
            Return MyBase.RtbTextBox
        End Get
    End Property

    ''' <summary>Clearing of Data in the Output Window</summary>
    Public Sub ClearData() Implements IOutput.ClearData

        MyBase.Clear()

    End Sub

    ''' <summary>Fill Data in the Output Window</summary>
    Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean Implements IOutput.FillData

        ' This interface overload writes nothing and reports False. Project data is filled only
        ' through the CFProjectData overload.
        Return False

    End Function

    Public Function FillData(ByVal i_oProjectData As CFProjectData, ByVal i_eLanguage As CFRessourcenmanager.ESubLanguage) As Boolean
        ' Tabs must be set before the first append, since each append takes the tab stops current
        ' at that time.
        Me.SetTabs(GetTabs)

        AddIdText("ProjektTitel", EFont.Bold, , , True)
        ' ProjektDaten takes four values: {0} name, {1} number, {2} date, {3} information.
        AddIdTextWithValues("ProjektDaten", CFormatHelper.EFormat.N, i_oProjectData.ProjektInfo.Name, i_oProjectData.ProjektInfo.Nummer, i_oProjectData.ProjektInfo.Datum, i_oProjectData.ProjektInfo.Information)
        ' An empty text with the default line break leaves a blank line between blocks.
        AddText("")

        AddIdText("ProjektTitelAdresse", EFont.Bold, , , True)
        ' ProjektAdresse takes nine values, {0} Firma through {8} Email. The Bauherr and Planer
        ' blocks below reuse the same text id, so the argument order must stay identical.
        AddIdTextWithValues("ProjektAdresse", CFormatHelper.EFormat.N, _
                    i_oProjectData.Kunde.Firma, _
                    i_oProjectData.Kunde.Ansprechpartner, _
                    i_oProjectData.Kunde.Strasse, _
                    i_oProjectData.Kunde.PLZ, _
                    i_oProjectData.Kunde.Ort, _
                    i_oProjectData.Kunde.Land, _
                    i_oProjectData.Kunde.Telefon, _
                    i_oProjectData.Kunde.Fax, _
                    i_oProjectData.Kunde.Email _
                    )
        AddText("")

        AddIdText("ProjektTitelBauherr", EFont.Bold, , , True)
        AddIdTextWithValues("ProjektAdresse", CFormatHelper.EFormat.N, _
                    i_oProjectData.Bauherr.Firma, _
                    i_oProjectData.Bauherr.Ansprechpartner, _
                    i_oProjectData.Bauherr.Strasse, _
                    i_oProjectData.Bauherr.PLZ, _
                    i_oProjectData.Bauherr.Ort, _
                    i_oProjectData.Bauherr.Land, _
                    i_oProjectData.Bauherr.Telefon, _
                    i_oProjectData.Bauherr.Fax, _
                    i_oProjectData.Bauherr.Email _
                    )
        AddText("")


        AddIdText("ProjektTitelPlaner", EFont.Bold, , , True)
        AddIdTextWithValues("ProjektAdresse", CFormatHelper.EFormat.N, _
                    i_oProjectData.Planer.Firma, _
                    i_oProjectData.Planer.Ansprechpartner, _
                    i_oProjectData.Planer.Strasse, _
                    i_oProjectData.Planer.PLZ, _
                    i_oProjectData.Planer.Ort, _
                    i_oProjectData.Planer.Land, _
                    i_oProjectData.Planer.Telefon, _
                    i_oProjectData.Planer.Fax, _
                    i_oProjectData.Planer.Email _
                    )
        AddText("")

        Return True

    End Function

    ''' <summary>Locks drawing updates, visible writing during rendering</summary>
    Public Overrides Sub LockUpdates() Implements IOutput.LockUpdates

        MyBase.LockUpdates()

    End Sub

    ''' <summary>Unlocks drawing updates, visible writing during rendering. Call after rendering</summary>
    Public Overrides Sub UnlockUpdates()

        MyBase.UnlockUpdates()

    End Sub

#End Region

#Region " Table Tabs "

    Private Shared m_dicTabs As New Dictionary(Of String, Integer()) From {
      {"DEFAULT", New Integer() {150}}
    }

    ''' <summary>
    ''' Tab stops are looked up by the current language shortcut, and languages without an entry
    ''' fall back to "DEFAULT". SelectionTabs are in pixels, so the default gives one stop at 150
    ''' pixels. The table is shared by all instances.
    ''' </summary>
    Private Shared Function GetTabs() As Integer()

        If m_dicTabs.ContainsKey(CFRessourcenmanager.GetInstance().GetLanguageAsShortCut) Then

            Return m_dicTabs.Item(CFRessourcenmanager.GetInstance().GetLanguageAsShortCut)

        Else

            Return m_dicTabs.Item("DEFAULT")

        End If

    End Function

#End Region

End Class

''' <summary>Output of options</summary>
Public Class CFOutputOptions
    Inherits CFRichTextBoxBase
    Implements IOutput

#Region " Ctrl & Dispose "

    Public Sub New(ByVal i_nTabIndex As Integer, ByVal io_rtbText As RichTextBox)

        MyBase.New(i_nTabIndex, io_rtbText, CFRessourcenmanager.EResourceTypes.ResOutputOptions)

    End Sub

#End Region

#Region " Code File Region "

    Public Overloads Overrides ReadOnly Property TabIndex() As Integer Implements IOutput.TabIndex
        Get
            Return MyBase.TabIndex
        End Get
    End Property

#End Region

    Public Overloads Overrides ReadOnly Property RtbTextBox() As System.Windows.Forms.RichTextBox Implements IOutput.RtbTextBox
        Get
            Return MyBase.RtbTextBox
        End Get
    End Property

    Public Sub ClearData() Implements IOutput.ClearData

        Me.Clear()

    End Sub

    Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean Implements IOutput.FillData

        Me.m_oResult = i_oResult

        ' Output is appended to whatever the box holds; ClearData empties it first.
        FillOptions()

        AddText("")

        Return True

    End Function

#Region " Public LockUpdates / UnlockUpdates "

    ' Copy from mlcOutputProjektData.vb: Suppress flickering during FillData() !
  Public Overrides Sub LockUpdates() Implements IOutput.LockUpdates

    MyBase.LockUpdates()

    End Sub

    Public Overrides Sub UnlockUpdates()

        MyBase.UnlockUpdates()

    End Sub

#End Region


#Region " Options "

    Private Function FillOptions() As Boolean

        Try

            Dim deviceDesc As CCommon.TDeviceDescription = CType(m_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)
            Dim enFamily As CCommon.EFamilies = deviceDesc.Family
            Dim strGtyp As String = CStr(m_oResult.oResults.Value("Gtyp"))
            ' The entry is chosen by device family and the Gtyp result. Each id in arstrIdOptions
            ' is a text id in this pane's resources.
            Dim entry As CFResourceTextEntries.CResourceTextEntry = CFResourceTextEntries.GetEntry(enFamily, strGtyp)

            If entry.arstrIdOptions.Length > 0 Then

                ' "_Titel" resolves within this pane's resource type, so options and controls each
                ' get their own title text.
                AddIdText("_Titel", EFont.Bold, , , True)

                AddText("")

                For Each strId As String In entry.arstrIdOptions

                    AddIdText(strId, , , True)
                    AddText("")

                Next

            End If

        Catch ex As Exception

            ' Any failure while reading the device, Gtyp or entry ends in the not-implemented
            ' message. Text already appended stays, and the method still returns True.
            AddNotImplemented()

        End Try

        Return True

    End Function

#End Region

End Class

''' <summary>Output of controls (for xml export)</summary>
Public Class CFOutputControl
    Inherits CFRichTextBoxBase
    Implements IOutput

#Region " Ctrl & Dispose "

    Public Sub New(ByVal i_nTabIndex As Integer, ByVal io_rtbText As RichTextBox)

        MyBase.New(i_nTabIndex, io_rtbText, CFRessourcenmanager.EResourceTypes.ResOutputControl)

    End Sub

#End Region

#Region " Code File Region "

    Public Overloads Overrides ReadOnly Property TabIndex() As Integer Implements IOutput.TabIndex
        Get
            Return MyBase.TabIndex
        End Get
    End Property

#End Region

    Public Overloads Overrides ReadOnly Property RtbTextBox() As System.Windows.Forms.RichTextBox Implements IOutput.RtbTextBox
        Get
            Return MyBase.RtbTextBox
        End Get
    End Property

    Public Sub ClearData() Implements IOutput.ClearData

        Me.Clear()

    End Sub

    Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean Implements IOutput.FillData

        Me.m_oResult = i_oResult

        FillControls()

        AddText("")

        Return True

    End Function

#Region " Public LockUpdates / UnlockUpdates "

    ' Copy from mlcOutputProjektData.vb: Suppress flickering during FillData() !
  Public Overrides Sub LockUpdates() Implements IOutput.LockUpdates

    MyBase.LockUpdates()

    End Sub

    Public Overrides Sub UnlockUpdates()

        MyBase.UnlockUpdates()

    End Sub

#End Region


#Region " Controls "

    Private Function FillControls() As Boolean

        Try

            Dim deviceDesc As CCommon.TDeviceDescription = CType(m_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)
            Dim enFamily As CCommon.EFamilies = deviceDesc.Family
            Dim strGtyp As String = CStr(m_oResult.oResults.Value("Gtyp"))
            Dim entry As CFResourceTextEntries.CResourceTextEntry = CFResourceTextEntries.GetEntry(enFamily, strGtyp)

            ' Same layout as the options pane, but ids come from arstrIdControl and resolve in the
            ' control resources.
            If entry.arstrIdControl.Length > 0 Then

                AddIdText("_Titel", EFont.Bold, , , True)

                AddText("")

                For Each strId As String In entry.arstrIdControl

                    AddIdText(strId, , , True)
                    AddText("")

                Next

            End If

        Catch ex As Exception

            ' Any failure here also ends in the not-implemented message, and earlier text stays.
            AddNotImplemented()

        End Try

        Return True

    End Function

#End Region

End Class
