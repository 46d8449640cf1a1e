<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UInputNumeric
    Inherits UInputBase

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.erpError1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.erpError2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tblMain = New Milazo.RenteRa.UTableLayoutPanelNoFlicker()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.edValue1 = New Milazo.RenteRa.UNumericTextBox()
        Me.edValue2 = New Milazo.RenteRa.UNumericTextBox()
        CType(Me.erpError1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.erpError2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'erpError1
        '
        Me.erpError1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.erpError1.ContainerControl = Me
        '
        'erpError2
        '
        Me.erpError2.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.erpError2.ContainerControl = Me
        '
        'tblMain
        '
        Me.tblMain.ColumnCount = 6
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tblMain.Controls.Add(Me.lblDescription, 0, 0)
        Me.tblMain.Controls.Add(Me.lblUnit, 5, 0)
        Me.tblMain.Controls.Add(Me.edValue1, 1, 0)
        Me.tblMain.Controls.Add(Me.edValue2, 3, 0)
        Me.tblMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblMain.Location = New System.Drawing.Point(0, 0)
        Me.tblMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tblMain.Name = "tblMain"
        Me.tblMain.RowCount = 1
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.Size = New System.Drawing.Size(365, 26)
        Me.tblMain.TabIndex = 0
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDescription.Location = New System.Drawing.Point(3, 6)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(179, 20)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Bezeichnung"
        '
        'lblUnit
        '
        Me.lblUnit.AutoSize = True
        Me.lblUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnit.Location = New System.Drawing.Point(318, 6)
        Me.lblUnit.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(44, 20)
        Me.lblUnit.TabIndex = 1
        Me.lblUnit.Text = "[?]"
        '
        'edValue1
        '
        Me.edValue1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edValue1.Location = New System.Drawing.Point(188, 3)
        Me.edValue1.Name = "edValue1"
        Me.edValue1.Size = New System.Drawing.Size(44, 20)
        Me.edValue1.TabIndex = 2
        Me.edValue1.Value = CType(0.0R, Double)
        '
        'edValue2
        '
        Me.edValue2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edValue2.Location = New System.Drawing.Point(253, 3)
        Me.edValue2.Name = "edValue2"
        Me.edValue2.Size = New System.Drawing.Size(44, 20)
        Me.edValue2.TabIndex = 3
        Me.edValue2.Value = CType(0.0R, Double)
        '
        'UInputNumeric
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblMain)
        Me.Name = "UInputNumeric"
        CType(Me.erpError1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.erpError2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblMain.ResumeLayout(False)
        Me.tblMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblMain As UTableLayoutPanelNoFlicker
    Friend WithEvents erpError1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents erpError2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Friend WithEvents edValue1 As Milazo.RenteRa.UNumericTextBox
    Friend WithEvents edValue2 As Milazo.RenteRa.UNumericTextBox
End Class
