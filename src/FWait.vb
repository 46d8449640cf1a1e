Public Class FWait

  Public Sub New()

    ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()

    ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

  End Sub

  Private m_strInfo As String = ""

  Public Property Info() As String
    Get
      Return m_strInfo
    End Get
    Set(ByVal value As String)
      m_strInfo = value
    End Set
  End Property

  ''' <summary>
  ''' Owner must be set before showing, since Load reads it without a check. Info is copied to the
  ''' label only here.
  ''' </summary>
  Private Sub FWait_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    lblInfo.Text = m_strInfo
    Me.StartPosition = FormStartPosition.Manual
    ' Centers over the owner. For example, an owner 800 wide and a dialog 487 wide give X = owner
    ' X + 156.
    Me.Location = New System.Drawing.Point( _
      Me.Owner.Location.X + (Me.Owner.Width - Me.Width) \ 2, _
      Me.Owner.Location.Y + (Me.Owner.Height - Me.Height) \ 2)
  End Sub

End Class
