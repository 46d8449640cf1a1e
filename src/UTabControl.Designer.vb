Partial Class UTabControl
    Inherits System.Windows.Forms.TabControl

#Region " Component Designer generated code "

    'UserControl overrides dispose to clean up the component list. 
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If (Not m_oList Is Nothing) Then
                If disposing Then
                    For Each oPage As UTabPage In m_oList
                        If Not Me.Controls.Contains(oPage) Then
                            oPage.Dispose()
                        End If
                    Next
                End If
                m_oList.Clear()
                m_oList = Nothing
            End If
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary> 
    ''' Required by the Control Designer 
    ''' </summary> 
    Private components As System.ComponentModel.IContainer

    ''' <summary> 
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor. 
    ''' </summary> 
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub
#End Region

End Class
