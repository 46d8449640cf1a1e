<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FPopupForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tvDevices = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'tvDevices
        '
        Me.tvDevices.CheckBoxes = True
        Me.tvDevices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvDevices.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawAll
        Me.tvDevices.Location = New System.Drawing.Point(0, 0)
        Me.tvDevices.Name = "tvDevices"
        Me.tvDevices.Size = New System.Drawing.Size(284, 490)
        Me.tvDevices.TabIndex = 1
        '
        'FPopupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 490)
        Me.Controls.Add(Me.tvDevices)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FPopupForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "FPopupForm"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvDevices As System.Windows.Forms.TreeView

End Class
