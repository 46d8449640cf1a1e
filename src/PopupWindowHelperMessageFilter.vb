' Watches application-wide mouse-button messages while a popup form is attached and decides
' whether a click should close it. PreFilterMessage reacts to button-down messages in both client
' and non-client areas and hands them to OnMouseDown, which compares the cursor with the popup
' bounds and a rectangle derived from the owning button. A click outside both raises PopupCancel.
' Unless a handler sets Cancel, the owner closes the popup and PopupForm is cleared, which stops
' further checks. Dispose drops the three references once.
Imports System.Windows.Forms
Imports System.Drawing

<Obsolete("Popup no longer supported")> _
Public Class PopupWindowHelperMessageFilter
    Implements IMessageFilter
    Implements IDisposable

#Region "Windows message constants"
    Public Const WM_LBUTTONDOWN As Integer = &H201
    Public Const WM_LBUTTONUP As Integer = &H202
    Public Const WM_LBUTTONDBLCLK As Integer = &H203
    Public Const WM_RBUTTONDOWN As Integer = &H204
    Public Const WM_RBUTTONUP As Integer = &H205
    Public Const WM_RBUTTONDBLCLK As Integer = &H206
    Public Const WM_MBUTTONDOWN As Integer = &H207
    Public Const WM_MBUTTONUP As Integer = &H208
    Public Const WM_MBUTTONDBLCLK As Integer = &H209

    ' Non-client area messages
    Public Const WM_NCMOUSEMOVE As Integer = &HA0

    'Mouse buttons on non-client area
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const WM_NCLBUTTONUP As Integer = &HA2
    Public Const WM_NCLBUTTONDBLCLK As Integer = &HA3
    Public Const WM_NCRBUTTONDOWN As Integer = &HA4
    Public Const WM_NCRBUTTONUP As Integer = &HA5
    Public Const WM_NCRBUTTONDBLCLK As Integer = &HA6
    Public Const WM_NCMBUTTONDOWN As Integer = &HA7
    Public Const WM_NCMBUTTONUP As Integer = &HA8
    Public Const WM_NCMBUTTONDBLCLK As Integer = &HA9

#End Region

    ''' <summary>
    ''' While this is Nothing, PreFilterMessage ignores every message.
    ''' </summary>
    Public m_frmPopup As FPopupForm = Nothing
    Private m_oOwner As CPopupHelper = Nothing
    Private m_bnButton As Button = Nothing

    Public Event PopupCancel As PopupCancelEventHandler

    Sub New(ByVal i_oOwner As CPopupHelper, ByVal i_bnButton As Button)
        m_oOwner = i_oOwner
        m_bnButton = i_bnButton
    End Sub

    Public Property PopupForm() As FPopupForm
        Set(ByVal Value As FPopupForm)
            m_frmPopup = Value
        End Set
        Get
            Return (m_frmPopup)
        End Get
    End Property

    ''' <summary>
    ''' Always returns False, so every message still reaches its target window; the filter only
    ''' observes.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        If PopupForm IsNot Nothing Then
            Select Case m.Msg
                Case PopupWindowHelperMessageFilter.WM_NCLBUTTONDOWN, PopupWindowHelperMessageFilter.WM_NCMBUTTONDOWN, PopupWindowHelperMessageFilter.WM_NCRBUTTONDOWN, PopupWindowHelperMessageFilter.WM_LBUTTONDOWN, PopupWindowHelperMessageFilter.WM_MBUTTONDOWN, PopupWindowHelperMessageFilter.WM_RBUTTONDOWN
                    Call OnMouseDown()
            End Select
        End If
        Return (False)
    End Function

    Private Sub OnMouseDown()
        Const TESTE_POPUP = 1
        Const TESTE_ABORT = 2
        Dim ptCursorScreen As Point = Cursor.Position
        ' The button bounds are converted to screen coordinates as if they were popup client
        ' coordinates. The result is then moved up by 20 plus the button height; for example, a
        ' converted Y of 300 with a 23-pixel button gives a top of 257.
        Dim ptDeviceRoot As Rectangle = PopupForm.RectangleToScreen(m_bnButton.Bounds)
        ptDeviceRoot = New Rectangle(ptDeviceRoot.X, ptDeviceRoot.Y - 20 - m_bnButton.Height, ptDeviceRoot.Width, ptDeviceRoot.Height)
        Dim iOnItem As Integer
        ' Clicks inside the popup or inside the button rectangle leave it open; only the remaining
        ' case cancels.
        If PopupForm.Bounds.Contains(ptCursorScreen) Then
            iOnItem = TESTE_POPUP
        ElseIf ptDeviceRoot.Contains(ptCursorScreen) Then
            iOnItem = TESTE_ABORT
        Else
            Using oEvent As New PopupCancelEventArgs(PopupForm, ptCursorScreen)
                Call OnCancelPopup(oEvent)
            End Using
        End If
    End Sub

    Protected Sub OnCancelPopup(ByVal e As PopupCancelEventArgs)
        RaiseEvent PopupCancel(Me, e)
        ' A PopupCancel handler can keep the popup open by setting Cancel; otherwise clearing
        ' PopupForm disables the filter until a new form is assigned.
        If e.Cancel = False Then
            m_oOwner.ClosePopup()
            PopupForm = Nothing
        End If
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Runs the cleanup only once; later calls just set the flag again.
        If Not Me.disposedValue Then
            m_bnButton = Nothing
            m_frmPopup = Nothing
            m_oOwner = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
