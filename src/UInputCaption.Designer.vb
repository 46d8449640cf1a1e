<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UInputCaption
    Inherits UInputBase

    'Control überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.tblMain = New Milazo.RenteRa.UTableLayoutPanelNoFlicker()
        Me.lblValue1 = New System.Windows.Forms.Label()
        Me.lblValue2 = New System.Windows.Forms.Label()
        Me.tblMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblMain
        '
        Me.tblMain.ColumnCount = 6
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblMain.Controls.Add(Me.lblValue1, 1, 0)
        Me.tblMain.Controls.Add(Me.lblValue2, 3, 0)
        Me.tblMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblMain.Location = New System.Drawing.Point(0, 0)
        Me.tblMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tblMain.Name = "tblMain"
        Me.tblMain.RowCount = 1
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.Size = New System.Drawing.Size(365, 26)
        Me.tblMain.TabIndex = 0
        '
        'lblValue1
        '
        Me.lblValue1.AutoSize = True
        Me.tblMain.SetColumnSpan(Me.lblValue1, 2)
        Me.lblValue1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblValue1.Location = New System.Drawing.Point(203, 6)
        Me.lblValue1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblValue1.Name = "lblValue1"
        Me.lblValue1.Size = New System.Drawing.Size(40, 13)
        Me.lblValue1.TabIndex = 0
        Me.lblValue1.Text = "Heizen"
        '
        'lblValue2
        '
        Me.lblValue2.AutoSize = True
        Me.tblMain.SetColumnSpan(Me.lblValue2, 2)
        Me.lblValue2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblValue2.Location = New System.Drawing.Point(268, 6)
        Me.lblValue2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblValue2.Name = "lblValue2"
        Me.lblValue2.Size = New System.Drawing.Size(40, 13)
        Me.lblValue2.TabIndex = 0
        Me.lblValue2.Text = "Kühlen"
        '
        'UInputCaption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblMain)
        Me.Name = "UInputCaption"
        Me.tblMain.ResumeLayout(False)
        Me.tblMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblMain As Milazo.RenteRa.UTableLayoutPanelNoFlicker
    Friend WithEvents lblValue1 As System.Windows.Forms.Label
    Friend WithEvents lblValue2 As System.Windows.Forms.Label

End Class
