Namespace My

    ' The main form of the program; My.Application comes from MyType WindowsForms.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Milazo.RenteRa.FMain
        End Sub
    End Class

    ' Access to the settings as My.Settings.
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Milazo.RenteRa.My.MySettings
            Get
                Return Global.Milazo.RenteRa.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace
