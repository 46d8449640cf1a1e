''' <summary>
''' Helpers shared by the forms and input panels.
''' </summary>
Public Class CHelper

    ''' <summary>
    ''' Applies the current language to the form's title, when it is an ILanguage, and to every
    ''' control of the form.
    ''' </summary>
    Public Shared Sub UpdateLanguage(ByVal i_frmForm As Form)
        If TypeOf i_frmForm Is ILanguage Then CType(i_frmForm, ILanguage).UpdateLanguage()
        UpdateLanguage(i_frmForm.Controls)
    End Sub

    ''' <summary>
    ''' Walks the controls and their children and calls UpdateLanguage on each that implements
    ''' ILanguage.
    ''' </summary>
    Public Shared Sub UpdateLanguage(ByVal i_oControls As Control.ControlCollection)
        For Each oControl As Control In i_oControls
            If TypeOf oControl Is ILanguage Then
                CType(oControl, ILanguage).UpdateLanguage()
            End If
            UpdateLanguage(oControl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' True while a designer hosts the control.
    ''' </summary>
    Public Shared Function IsInDesignMode() As Boolean
        Return System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime
    End Function

End Class
