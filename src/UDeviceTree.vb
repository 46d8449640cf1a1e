' A user control for picking a device: an FPopupForm opens just below the edDevice text box
' through a CPopupHelper, and the device chosen there is shown in the text box. DoInit must run
' before anything else, because the popup form and helper are created there. Until then,
' ShowDeviceTree and the toggle do nothing, and Device has no form to read or write. The button
' click, F4 and the Down arrow all toggle the popup, and it closes only when the form's CanClose
' allows it. When the popup reports a change, the text box shows the new device and
' DeviceChangedEvent may be raised.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.Windows.Forms
Imports System.ComponentModel

<Obsolete("Popup no longer supported")> _
Public Class UDeviceTree
    Inherits UserControl
    Implements ILanguage

    ''' <summary>
    ''' Dispose clears strDevice, and the raiser disposes these args once the handlers return, so
    ''' handlers should copy the string rather than keep the args.
    ''' </summary>
    Public Class DeviceChangedEventArgs
        Inherits EventArgs
        Implements IDisposable

        Public strDevice As String
        Private disposedValue As Boolean

        Public Sub New(ByVal strDevice As String)
            Me.strDevice = strDevice
        End Sub

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not disposedValue Then
                strDevice = Nothing
            End If
            disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
    End Class

    Public Event DeviceChangedEvent(ByVal sender As Object, ByVal e As DeviceChangedEventArgs)

    Private m_bIsInitialized As Boolean = False

    Private WithEvents m_oPopupHelper As CPopupHelper = Nothing
    Private WithEvents m_frmPoupup As FPopupForm = Nothing   'Custom form which implements what you want to put in the popup

    Private m_strDevice As String = Nothing  'Selected entry

    Private m_strTextId As String = ""
    Private m_strTextDef As String = ""

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Disposes and replaces any earlier popup form and helper, so DoInit can be called again; the
    ''' new helper is built around bnDevices.
    ''' </summary>
    Public Sub DoInit()
        If Not m_frmPoupup Is Nothing Then
            m_frmPoupup.Dispose()
            m_frmPoupup = Nothing
        End If
        'simple list of devices
        m_frmPoupup = New FPopupForm()

        If Not m_oPopupHelper Is Nothing Then
            m_oPopupHelper.Dispose()
        End If
        m_oPopupHelper = New CPopupHelper(bnDevices)

        m_bIsInitialized = True
    End Sub

    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property Device() As String
        Get
            ' Passes straight through to the popup form, so it works only after DoInit.
            Return m_frmPoupup.CurrrentDevice
        End Get
        Set(ByVal value As String)
            m_frmPoupup.CurrrentDevice = value
        End Set
    End Property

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

    Public Sub UpdateLanguage() Implements ILanguage.UpdateLanguage

    End Sub

    Public Sub ShowDeviceTree()
        If Not m_bIsInitialized Then
            Exit Sub
        End If
        ShowPopup()
    End Sub

    Private Sub ToggleShowPopup()
        If Not m_bIsInitialized Then
            Exit Sub
        End If
        ' An open popup stays open while the form's CanClose returns False.
        If (m_oPopupHelper.PopupShowing = True) Then
            If CanClosePopup() Then
                m_oPopupHelper.ClosePopup()
            End If
        Else
            ShowPopup()
        End If
    End Sub

    Private Sub ShowPopup()
        Dim pnt As Point
        ' Screen point just under the text box's bottom-left corner; for example, edDevice at
        ' (4,2) with height 20 gives the client point (4,22).
        pnt = PointToScreen(New Point(edDevice.Location.X, edDevice.Location.Y + edDevice.Size.Height))
        ' Reduces to the text box width: Left 4 and Width 200 give 4+200-4 = 200.
        m_frmPoupup.Width = edDevice.Left + edDevice.Width - edDevice.Left
        ' FindForm supplies the hosting form, which becomes the popup's owner.
        m_oPopupHelper.ShowPopup(FindForm(), m_frmPoupup, pnt)
    End Sub

    Private Sub bnDevices_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnDevices.Click
        ToggleShowPopup()
    End Sub

    Private Sub edDevice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edDevice.KeyDown
        Select Case (e.KeyCode)
            Case Keys.F4
                e.Handled = True
                ToggleShowPopup()
        End Select
    End Sub

    Private Sub edDevice_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles edDevice.PreviewKeyDown
        Select Case (e.KeyCode)
            Case Keys.Down
                ' Runs in PreviewKeyDown and leaves the key unhandled.
                ToggleShowPopup()
        End Select
    End Sub

    Private Sub m_frmPoupup_PopupChanged(ByVal sender As Object, ByVal e As PopupChangedEventArgs) Handles m_frmPoupup.PopupChanged
        Dim strDevice As String
        strDevice = e.Popup.CurrrentDevice
        edDevice.Text = strDevice

        Dim pathItems As String() = Split(strDevice, "\")
        ' Needs at least one backslash: "A\B" splits into 2 items and raises the event, while "A"
        ' gives 1 item, so only the text box changes.
        If pathItems.Length > 1 Then
            Using args As New DeviceChangedEventArgs(strDevice)
                RaiseEvent DeviceChangedEvent(Me, args)
            End Using
        End If

        Return
    End Sub

    Private Function CanClosePopup() As Boolean
        Return m_frmPoupup.CanClose
    End Function

End Class
