' Provides localized texts and images from resources embedded in the same assembly, through one
' shared instance obtained from GetInstance. For the current language, SetResultatManager builds
' one ResourceManager per text group. Each base name is made from the namespace, the two-letter
' code from dicLanguages and a group suffix; one further manager for images has no language code.
' SetLanguage changes the language, rebuilds the managers and raises LanguageChanged. GetText
' picks the manager that matches the resource type and turns missing or failing lookups into
' marker strings, while Image returns Nothing on failure.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Resources
Imports System.Reflection

Public Class CFRessourcenmanager

#Region "Enumeratoren"

    Public Enum ESprache
        German
        English
        Italian
        French
        Polish
        Czech
        Serbian
        Bulgarian
        Ukrainian
        Russian
        Croatian
        Romanian
        Hungarian
    End Enum

    ''' <summary>
    ''' Each ESprache member has exactly one code here, and conversion in both directions depends on
    ''' that. Keys are compared case-sensitively, so "de" is not found; note that Ukrainian uses
    ''' "UA".
    ''' </summary>
    Public Shared dicLanguages As Dictionary(Of String, ESprache) = _
        New Dictionary(Of String, ESprache) From {{"DE", ESprache.German}, _
                                                  {"EN", ESprache.English}, _
                                                  {"IT", ESprache.Italian}, _
                                                  {"FR", ESprache.French}, _
                                                  {"PL", ESprache.Polish}, _
                                                  {"CS", ESprache.Czech}, _
                                                  {"SR", ESprache.Serbian}, _
                                                  {"BG", ESprache.Bulgarian}, _
                                                  {"UA", ESprache.Ukrainian}, _
                                                  {"RU", ESprache.Russian}, _
                                                  {"HR", ESprache.Croatian}, _
                                                  {"RO", ESprache.Romanian}, _
                                                  {"HU", ESprache.Hungarian}}


    Public Enum ESubLanguage
        [Default]
        DE
        AT
        CH
    End Enum

    ''' <summary>
    ''' Builds a new dictionary on each call. Each display text equals the member name.
    ''' </summary>
    Public Shared Function GetSubLanguageList() As Dictionary(Of ESubLanguage, String)
        Dim dic As New Dictionary(Of ESubLanguage, String)
        dic.Add(ESubLanguage.Default, "Default")
        dic.Add(ESubLanguage.DE, "DE")
        dic.Add(ESubLanguage.AT, "AT")
        dic.Add(ESubLanguage.CH, "CH")
        Return dic
    End Function

    ''' <summary>
    ''' ResImgage has no case in GetText, so asking for it yields "?" followed by the ID.
    ''' </summary>
    Public Enum EResourceTypes
        ResOutputControl
        ResOutputDimensions
        ResOutputInputData
        ResOutputOptions
        ResOutputProjectData
        ResOutputSpecification
        ResOutputTechnicalData
        ResText
        ResUnit
        ResImgage
    End Enum

#End Region

#Region "Ereignisse"

    Public Event LanguageChanged(ByRef e As EventArgs)

#End Region

#Region "Statische Elemente"

    ''' <summary>
    ''' These suffixes follow the language code in the resource base name, for example DE_Text.
    ''' Dimensions is used without a code.
    ''' </summary>
    Private Const RES_OUTPUT As String = "Output"
    Private Const RES_OPTIONS As String = "Options"
    Private Const RES_CONTROL As String = "Control"
    Private Const RES_TEXT As String = "Text"
    Private Const RES_UNITS As String = "Units"
    Private Const RES_SPECIFICATION As String = "Specification"
    Private Const RES_DIMENSIONS As String = "Dimensions"

    ''' <summary>
    ''' Created on the first GetInstance call and never reset by this class. Because the constructor
    ''' is private, this is the only instance.
    ''' </summary>
    Private Shared m_oInstance As CFRessourcenmanager = Nothing

#End Region

#Region "Felder"

    Private m_oResOutput As System.Resources.ResourceManager
    Private m_oResControl As System.Resources.ResourceManager
    Private m_oResOptions As System.Resources.ResourceManager
    Private m_oResText As System.Resources.ResourceManager
    Private m_oResUnits As System.Resources.ResourceManager
    Private m_oResSpecification As System.Resources.ResourceManager
    Private m_oResDimensions As System.Resources.ResourceManager

    ''' <summary>
    ''' German is the start language. The constructor therefore loads the DE resources, and a first
    ''' call of SetLanguage(German) changes nothing.
    ''' </summary>
    Private m_eCurrentLanguage As ESprache = ESprache.German

    Private m_oCurrentObject As Object

#End Region

#Region "Konstruktor / Struktor"

    ''' <summary>
    ''' Builds the managers for the start language before GetInstance hands out the instance.
    ''' </summary>
    Private Sub New()
        ' neue Resultateverknüpfung setzen
        SetResultatManager()

        ' Bei Neuinitialisierung Sprache setzen
        RaiseEvent LanguageChanged(New System.EventArgs)
    End Sub

#End Region

#Region "Statische Funktionen"

    Public Shared Function GetInstance() As CFRessourcenmanager

        If IsNothing(m_oInstance) Then
            m_oInstance = New CFRessourcenmanager
        End If

        Return m_oInstance
    End Function

#End Region

#Region "Konstanten"

#End Region

#Region "Properties"

    Public Sub SetLanguage(ByVal i_eSprache As ESprache)
        ' Setting the current language again returns at once, without rebuilding the managers or
        ' raising LanguageChanged.
        If i_eSprache = m_eCurrentLanguage Then
            Exit Sub ' keine Änderung
        End If

        m_eCurrentLanguage = i_eSprache

        ' neue Resultateverknüpfung setzen
        SetResultatManager()

        ' Bei Neuinitialisierung Sprache setzen
        RaiseEvent LanguageChanged(New System.EventArgs)
    End Sub
    Public Sub SetLanguage(ByVal i_strSprache As String)
        ' An unknown or lowercase code throws KeyNotFoundException from the dictionary before any
        ' state changes.
        Dim eSprache As ESprache = ShortCutToLanguage(i_strSprache)

        If eSprache = m_eCurrentLanguage Then
            Exit Sub ' keine Änderung
        End If

        m_eCurrentLanguage = eSprache

        ' neue Resultateverknüpfung setzen
        SetResultatManager()

        ' Bei Neuinitialisierung Sprache setzen
        RaiseEvent LanguageChanged(New System.EventArgs)

    End Sub

    Public Function GetLanguage() As CFRessourcenmanager.ESprache
        Return m_eCurrentLanguage
    End Function

    Public Function GetLanguageAsShortCut() As String
        Return LanguageToShortCut(m_eCurrentLanguage)
    End Function

    ''' <summary>
    ''' Searches the values one by one, because the dictionary is keyed by code. The EN fallback is
    ''' reached only for a value outside the enum, since every member appears in dicLanguages.
    ''' </summary>
    Public Shared Function LanguageToShortCut(ByVal i_eLanguage As ESprache) As String
        For Each strKey As String In dicLanguages.Keys
            If dicLanguages(strKey) = i_eLanguage Then
                Return strKey
            End If
        Next

        Return "EN"
    End Function

    Public Shared Function ShortCutToLanguage(ByVal i_strShortCut As String) As ESprache
        Return dicLanguages(i_strShortCut)
    End Function

#End Region

#Region "Interne Funktionen"
    ''' <summary>
    ''' Example: with Polish, the text manager uses the base name "&lt;namespace&gt;.PL_Text".
    ''' Creating a ResourceManager loads nothing yet, so a missing resource only shows up as an
    ''' exception in GetString, which GetText catches.
    ''' </summary>
    Private Sub SetResultatManager()
        Dim strLangShortCut As String = LanguageToShortCut(m_eCurrentLanguage)

        ' Output 
        Dim strResOutput As String = String.Format("{0}.{1}_{2}", Me.GetType().Namespace, strLangShortCut, RES_OUTPUT)
        Dim strResControl As String = String.Format("{0}.{1}_{2}", Me.GetType().Namespace, strLangShortCut, RES_CONTROL)
        Dim strResOptions As String = String.Format("{0}.{1}_{2}", Me.GetType().Namespace, strLangShortCut, RES_OPTIONS)
        Dim strResText As String = String.Format("{0}.{1}_{2}", Me.GetType().Namespace, strLangShortCut, RES_TEXT)
        Dim strResUnit As String = String.Format("{0}.{1}_{2}", Me.GetType().Namespace, strLangShortCut, RES_UNITS)
        Dim strResSpecification As String = String.Format("{0}.{1}_{2}", Me.GetType().Namespace, strLangShortCut, RES_SPECIFICATION)
        m_oResOutput = New System.Resources.ResourceManager(strResOutput, Me.GetType().Assembly)
        m_oResControl = New System.Resources.ResourceManager(strResControl, Me.GetType().Assembly)
        m_oResOptions = New System.Resources.ResourceManager(strResOptions, Me.GetType().Assembly)
        m_oResText = New System.Resources.ResourceManager(strResText, Me.GetType().Assembly)
        m_oResUnits = New System.Resources.ResourceManager(strResUnit, Me.GetType().Assembly)
        m_oResSpecification = New System.Resources.ResourceManager(strResSpecification, Me.GetType().Assembly)

        ' Images
        Dim strResDimensions As String = String.Format("{0}.{1}", Me.GetType().Namespace, RES_DIMENSIONS)
        ' Images are shared by all languages, so this base name has no language code.
        m_oResDimensions = New System.Resources.ResourceManager(strResDimensions, Me.GetType().Assembly)

    End Sub
#End Region

#Region "Öffentliche Funktionen"
    Public Function GetText(ByVal i_strID As String, ByVal i_eResType As CFRessourcenmanager.EResourceTypes) As String
        Dim strText As String = Nothing

        ' An ID of Nothing throws here, before the Try block. An empty ID returns a fixed message
        ' instead of doing a lookup.
        If i_strID.Length = 0 Then
            Return "strID is empty (not defined?)"
        End If

        Try
            Select Case i_eResType
                ' These four output types share the Output resource.
                Case CFRessourcenmanager.EResourceTypes.ResOutputDimensions, CFRessourcenmanager.EResourceTypes.ResOutputInputData, _
                     CFRessourcenmanager.EResourceTypes.ResOutputProjectData, CFRessourcenmanager.EResourceTypes.ResOutputTechnicalData
                    strText = m_oResOutput.GetString(i_strID)

                Case CFRessourcenmanager.EResourceTypes.ResOutputControl
                    strText = m_oResControl.GetString(i_strID)

                Case CFRessourcenmanager.EResourceTypes.ResOutputOptions
                    strText = m_oResOptions.GetString(i_strID)

                Case CFRessourcenmanager.EResourceTypes.ResText
                    strText = m_oResText.GetString(i_strID)

                Case CFRessourcenmanager.EResourceTypes.ResUnit
                    strText = m_oResUnits.GetString(i_strID)

                Case CFRessourcenmanager.EResourceTypes.ResOutputSpecification
                    strText = m_oResSpecification.GetString(i_strID)

                Case Else
                    strText = ""
            End Select


        Catch ex As Exception
            ' A missing resource file or any other failure is treated like an empty text.
            strText = ""
        End Try


        ' GetString returns Nothing for an unknown ID, and in that case the ID itself is shown.
        If IsNothing(strText) Then
            strText = i_strID
        End If

        ' Empty results become "?" plus the ID, for example "?Title". They come from failures,
        ' from Case Else, or from an empty resource value.
        If strText.Length = 0 Then
            strText = String.Format("?{0}", i_strID)
        End If

        Return strText

    End Function

    Public Function Image(ByVal i_strID As String) As System.Drawing.Image
        Dim oImage As System.Drawing.Image

        Try
            ' A missing ID gives Nothing. An entry that is not an Image makes DirectCast throw,
            ' which also ends in Nothing.
            oImage = DirectCast(m_oResDimensions.GetObject(i_strID), System.Drawing.Image)

        Catch ex As Exception
            oImage = Nothing
        End Try

        Return oImage
    End Function

    Public Shared Function ResizeBild(ByVal i_oImage As System.Drawing.Image, ByVal i_nWidth As Integer) As System.Drawing.Image
        Dim dResizeVerhaeltnis As Double
        ' Keeps the proportions of the image. Example: a 400 by 300 image resized to width 200
        ' gives a ratio of 0.5 and a height of 150. CInt rounds fractional heights to a whole
        ' number.
        dResizeVerhaeltnis = CDbl(i_nWidth) / CDbl(i_oImage.Size.Width)
        ResizeBild = New Bitmap(i_oImage, New Size(i_nWidth, CInt(i_oImage.Size.Height * dResizeVerhaeltnis)))
    End Function

#End Region

End Class
