''' <summary>
''' Gives the tab page a heading that can change language: UpdateLanguage takes the resource text
''' for TextId, and TextDef when TextId is empty.
''' </summary>
Public Class UTabPage
    Implements ILanguage

#Region "Public Constructors:"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs InitializeComponent through the parameterless constructor first; a non-null
        ' container then owns the page and disposes it when it is itself disposed.
        MyClass.New()
        If (Not (container Is Nothing)) Then
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region

#Region "Member Variables:"
    Private m_strTextId As String = ""
    Private m_strTextDef As String = ""
#End Region

#Region "Public Properties:"
    Public Property TextDef() As String
        Get
            Return m_strTextDef
        End Get
        Set(ByVal Value As String)
            m_strTextDef = Value
        End Set
    End Property

    Public Property TextId() As String
        Get
            Return m_strTextId
        End Get
        Set(ByVal Value As String)
            m_strTextId = Value
        End Set
    End Property
#End Region

#Region "Public Methods:"
    Public Sub UpdateLanguage() Implements ILanguage.UpdateLanguage
        ' Nothing equals "" under Visual Basic string comparison, so a null TextId behaves like an
        ' unset one and the page shows TextDef unchanged.
        If (Not (m_strTextId = "")) Then
            Me.Text = CFRessourcenmanager.GetInstance.GetText(m_strTextId, _
                                                              CFRessourcenmanager.EResourceTypes.ResText)
        Else
            Me.Text = m_strTextDef
        End If
    End Sub
#End Region
End Class
