''' <summary>
''' Label whose text can switch between languages: UpdateLanguage shows the resource text for
''' TextId, or the fixed TextDef when no id is set.
''' </summary>
Public Class ULabel
  Implements ILanguage

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New(ByVal container As System.ComponentModel.IContainer)
    MyClass.New()

    ' Adding the label to a given container lets the container dispose it with its other
    ' components.
    If Not (container Is Nothing) Then
      container.Add(Me)
    End If
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()

    InitializeComponent()

  End Sub

  Private m_strTextId As String = ""
  Private m_strTextDef As String = ""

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

  Public Sub UpdateLanguage() Implements Milazo.RenteRa.ILanguage.UpdateLanguage
    ' An empty TextId selects TextDef; otherwise the text comes from the resource manager as
    ' ResText.
    If m_strTextId <> "" Then
      Me.Text = CFRessourcenmanager.GetInstance().GetText(m_strTextId, CFRessourcenmanager.EResourceTypes.ResText)
    Else
      Me.Text = m_strTextDef
    End If
  End Sub

End Class
