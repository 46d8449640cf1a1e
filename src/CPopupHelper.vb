Option Explicit On
Option Strict On
Option Infer Off

Imports System.Drawing
Imports System.Windows.Forms

<Obsolete("Popup no longer supported")> _
Public Class PopupChangedEventArgs
    Inherits EventArgs
    Implements IDisposable

    Private m_frmPopup As FPopupForm = Nothing

    Public ReadOnly Property Popup() As FPopupForm
        Get
            Return m_frmPopup
        End Get
    End Property

    Public Sub New(ByVal popup As FPopupForm)
        m_frmPopup = popup
    End Sub

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            m_frmPopup = Nothing
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class

<Obsolete("Popup no longer supported")> _
Public Class PopupClosedEventArgs
    Inherits EventArgs
    Implements IDisposable

    Private m_frmPopup As FPopupForm = Nothing

    Public ReadOnly Property Popup() As FPopupForm
        Get
            Return m_frmPopup
        End Get
    End Property

    Public Sub New(ByVal popup As FPopupForm)
        m_frmPopup = popup
    End Sub

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            m_frmPopup = Nothing
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class

<Obsolete("Popup no longer supported")> _
Public Class PopupCancelEventArgs
    Inherits EventArgs
    Implements IDisposable

    Private m_bCancel As Boolean = False
    Private ptLocation As Point
    Private m_frmPopup As FPopupForm = Nothing

    Public ReadOnly Property Popup() As FPopupForm
        Get
            Return m_frmPopup
        End Get
    End Property

    Public ReadOnly Property CursorLocation() As Point
        Get
            Return ptLocation
        End Get
    End Property

    Public Property Cancel() As Boolean
        Get
            Return m_bCancel
        End Get
        Set(ByVal value As Boolean)
            m_bCancel = value
        End Set
    End Property

    <Obsolete("Popup no longer supported")> _
    Public Sub New(ByVal popup As FPopupForm, ByVal location As Point)
        m_frmPopup = popup
        ptLocation = location
        m_bCancel = False
    End Sub

    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            m_frmPopup = Nothing
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class

''' <summary>
''' Shows an FPopupForm as an owned form at a screen point. It closes again on Deactivate, F4, or
''' the form's Closed event, unless the form's CanClose vetoes it.
''' </summary>
<Obsolete("Popup no longer supported")> _
Public Class CPopupHelper
    Inherits NativeWindow
    Implements IDisposable

    Private WithEvents m_oFilter As PopupWindowHelperMessageFilter = Nothing 'An instance of a hook filter derived from a native window
    Private WithEvents m_frmPopup As FPopupForm = Nothing   'Custom form which implements what you want to put in the popup
    Private WithEvents m_frmOwner As Form = Nothing         'Main form or parent form containing the button or control responsible for showing the popup
    Private m_bPopupShowing As Boolean = False               'Indicates that we are showing the popup, initialized to no
    Private m_bSkipClose As Boolean = False                  'SOMETIMES we want to intercept the close so we dont pass certain keys to the popup. 
    'InputLanguageChanging is a good example here.  When we change the input language by pressing alt+shift or ctrl+shift that keypress is also
    'sent follwed by an when we attempt several languages or cycle through them. Reason a form doesnt want to close on an ALT or CTRL key
    'is that the default editing short cuts are ALT+Backspace for Undo, SHIFT+Del for cut.

    ' Raised when the popup is changed, closed or cancelled
    Public Event PopupChanged As PopupChangedEventHandler
    Public Event PopupClosed As PopupClosedEventHandler
    Public Event PopupCancel As PopupCancelEventHandler
    Public ReadOnly Property PopupShowing() As Boolean
        Get
            Return m_bPopupShowing
        End Get
    End Property

    Public ReadOnly Property Owner() As Form
        Get
            Return m_frmOwner
        End Get
    End Property

    Public Sub ShowPopup(ByVal owner As Form, ByVal popup As FPopupForm, ByVal location As Point)
        'Set the owner and popup window
        m_frmOwner = owner
        m_frmPopup = popup

        'Add ourself as owner and set location
        m_frmPopup.KeyPreview = True    'So we can captyre keys before passing on
        ' Manual start position makes the form use Location instead of a default position.
        m_frmPopup.StartPosition = FormStartPosition.Manual
        m_frmPopup.Location = location

        'Show the form
        m_frmOwner.AddOwnedForm(m_frmPopup)
        ' The flag is set before the form becomes visible. A Deactivate raised while it is shown
        ' then reaches ClosePopup with the flag already true.
        m_bPopupShowing = True
        m_frmPopup.Visible = True
        'Finally activate the window
        m_frmPopup.Activate()
        ' The filter only gets the form once it is shown and activated.
        m_oFilter.PopupForm = m_frmPopup
    End Sub

    Public Sub ClosePopup()
        ' CanClose is checked first, so a popup that refuses to close is left fully open with its
        ' references kept.
        If Not IsNothing(m_frmPopup) Then
            If m_frmPopup.CanClose = False Then
                Return
            End If
        End If

        If m_bPopupShowing = False Then
            Exit Sub
        End If

        ' When the skip flag is set, PopupClosed is not raised, but the form is still hidden and
        ' released below.
        If Not m_bSkipClose Then
            'Raise the popup closed event
            Using args As New PopupClosedEventArgs(m_frmPopup)
                OnPopupClosed(args)
            End Using
        End If

        'Reset the cancel state for the next cycle
        m_bSkipClose = False

        If Not IsNothing(m_frmPopup) Then
            m_frmOwner.RemoveOwnedForm(m_frmPopup)
            ' The flag is cleared before hiding, so a Deactivate raised by hiding re-enters
            ' ClosePopup and leaves at the flag check.
            m_bPopupShowing = False
            m_frmPopup.Visible = False
        Else
            m_bPopupShowing = False
        End If

        'Finally remove references to the popup
        m_frmPopup = Nothing
        ' Clearing the WithEvents fields unhooks their handlers, so later events from the old form
        ' no longer reach this helper.
        m_frmOwner = Nothing
    End Sub

    'Raise popup events
    Protected Sub OnPopupChanged(ByVal e As PopupChangedEventArgs)
        RaiseEvent PopupChanged(Me, e)
    End Sub

    Protected Sub OnPopupClosed(ByVal e As PopupClosedEventArgs)
        RaiseEvent PopupClosed(Me, e)
    End Sub

    Protected Sub OnPopupCancel(ByVal e As PopupCancelEventArgs)
        ' Any handler that leaves Cancel False makes the next ClosePopup skip the PopupClosed
        ' event. That skip covers that one close only, because ClosePopup resets it.
        RaiseEvent PopupCancel(Me, e)

        If Not e.Cancel Then
            m_bSkipClose = True
        End If
    End Sub

    Public Sub New(ByVal i_bnButton As Button)
        ' The filter is built with this helper and the button; ShowPopup relies on it already
        ' existing.
        m_oFilter = New PopupWindowHelperMessageFilter(Me, i_bnButton)
    End Sub

    Private Sub m_frmPopup_PopupChanged(ByVal sender As Object, ByVal e As PopupChangedEventArgs) Handles m_frmPopup.PopupChanged
        OnPopupChanged(e)
    End Sub

    Private Sub m_frmPopup_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frmPopup.Closed
        If Not IsNothing(m_frmPopup) Then
            ClosePopup()
        End If
    End Sub

    Private Sub m_oFilter_PopupCancel(ByVal sender As Object, ByVal e As PopupCancelEventArgs) Handles m_oFilter.PopupCancel
        OnPopupCancel(e)
    End Sub

    Private Sub m_frmPopup_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frmPopup.Deactivate
        If Not IsNothing(m_frmPopup) Then
            ClosePopup()
        End If
    End Sub

    Private Sub m_frmPopup_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles m_frmPopup.KeyDown
        Select (e.KeyCode)
            Case Keys.F4
                e.Handled = True
                If Not IsNothing(m_frmPopup) Then
                    ClosePopup()
                End If
        End Select
    End Sub

    Private disposedValue As Boolean

    ''' <summary>
    ''' Only the filter is disposed here. The popup and owner forms are merely released, because
    ''' they belong to the caller.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            If Not m_oFilter Is Nothing Then
                m_oFilter.Dispose()
                m_oFilter = Nothing
            End If
            m_frmPopup = Nothing
            m_frmOwner = Nothing
        End If
        disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
