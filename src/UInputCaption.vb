' Shows a caption row with two localised label texts in place of the two value columns. The
' constructor hands its table to the base but no description label, so the base lookup has nothing
' to fill; the override fills lblValue1 and lblValue2 instead. TextId1 and TextDef1 reuse the base
' fields, while the second pair has its own. There is no input, so validation and defaults report
' success.
Imports System
Imports System.Xml.Serialization

Public Class UInputCaption
    Inherits UInputBase
    Implements IInput

    Protected m_strTextId2 As String
    Protected m_strTextDef2 As String

    Public Sub New()

        InitializeComponent()

        PanelMain = tblMain
        LabelDesription = Nothing
    End Sub

    Public Property TextDef1() As String
        Get
            Return m_strTextDef
        End Get
        Set(ByVal value As String)
            m_strTextDef = value
        End Set
    End Property

    Public Property TextId1() As String
        Get
            Return m_strTextId
        End Get
        Set(ByVal value As String)
            m_strTextId = value
        End Set
    End Property

    Public Property TextDef2() As String
        Get
            Return m_strTextDef2
        End Get
        Set(ByVal value As String)
            m_strTextDef2 = value
        End Set
    End Property

    Public Property TextId2() As String
        Get
            Return m_strTextId2
        End Get
        Set(ByVal value As String)
            m_strTextId2 = value
        End Set
    End Property

    ''' <summary>
    ''' Show1 and Show2 are redeclared so they can implement IInput; both forward to the base
    ''' property, which resizes the columns.
    ''' </summary>
    Public Property Show1() As Boolean Implements IInput.Show1
        Get
            Return MyBase.Show1()
        End Get
        Set(ByVal value As Boolean)
            MyBase.Show1 = value
        End Set
    End Property

    Public Property Show2() As Boolean Implements IInput.Show2
        Get
            Return MyBase.Show2()
        End Get
        Set(ByVal value As Boolean)
            MyBase.Show2 = value
        End Set
    End Property

    Public Function ValidateInput() As Boolean Implements IInput.ValidateInput
        Return True
    End Function

    Public Function SetDefault() As Boolean Implements IInput.SetDefault
        Return True
    End Function

    Public Overrides Sub UpdateLanguage()
        ' Each label picks its id over its default text on its own. For example, if TextId1 is set
        ' and TextId2 is empty, label 1 shows a resource text and label 2 shows TextDef2.
        If TextId1 <> "" Then
            lblValue1.Text = CFRessourcenmanager.GetInstance().GetText(TextId1, CFRessourcenmanager.EResourceTypes.ResText)
        Else
            lblValue1.Text = TextDef1
        End If
        If TextId2 <> "" Then
            lblValue2.Text = CFRessourcenmanager.GetInstance().GetText(TextId2, CFRessourcenmanager.EResourceTypes.ResText)
        Else
            lblValue2.Text = TextDef2
        End If
    End Sub

End Class
