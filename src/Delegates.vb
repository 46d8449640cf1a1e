''' <summary>
''' Popup cancel, close and change event-handler signatures, all marked obsolete, so any code that
''' still uses them gets an obsolete-member warning.
''' </summary>
<System.Obsolete("Popup no longer supported")> _
Public Delegate Sub PopupCancelEventHandler(ByVal sender As Object, ByVal e As PopupCancelEventArgs)
<System.Obsolete("Popup no longer supported")> _
Public Delegate Sub PopupClosedEventHandler(ByVal sender As Object, ByVal e As PopupClosedEventArgs)
<System.Obsolete("Popup no longer supported")> _
Public Delegate Sub PopupChangedEventHandler(ByVal sender As Object, ByVal e As PopupChangedEventArgs)
