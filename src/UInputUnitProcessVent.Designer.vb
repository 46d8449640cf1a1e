<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UInputUnitProcessVent
    Inherits UInputUnitBase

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
        Me.tblCommon = New Milazo.RenteRa.UTableLayoutPanelNoFlicker()
        Me.uAussenluftModul = New Milazo.RenteRa.UInputCombo()
        Me.uZusDruckverlust = New Milazo.RenteRa.UInputNumeric()
        Me.tblCommon.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblCommon
        '
        Me.tblCommon.ColumnCount = 4
        Me.tblCommon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblCommon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.tblCommon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.tblCommon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.Controls.Add(Me.uAussenluftModul, 0, 2)
        Me.tblCommon.Controls.Add(Me.uZusDruckverlust, 0, 0)
        Me.tblCommon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblCommon.Location = New System.Drawing.Point(0, 0)
        Me.tblCommon.Name = "tblCommon"
        Me.tblCommon.RowCount = 17
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tblCommon.Size = New System.Drawing.Size(359, 500)
        Me.tblCommon.TabIndex = 0
        '
        'uAussenluftModul
        '
        Me.tblCommon.SetColumnSpan(Me.uAussenluftModul, 4)
        Me.uAussenluftModul.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uAussenluftModul.Location = New System.Drawing.Point(3, 63)
        Me.uAussenluftModul.Name = "uAussenluftModul"
        Me.uAussenluftModul.Size = New System.Drawing.Size(353, 24)
        Me.uAussenluftModul.TabIndex = 12
        Me.uAussenluftModul.TextDef = "Aussenluftmodul"
        Me.uAussenluftModul.TextId = "LblAussenluftmodul"
        '
        'uZusDruckverlust
        '
        Me.uZusDruckverlust.BaseType = GetType(Double)
        Me.tblCommon.SetColumnSpan(Me.uZusDruckverlust, 4)
        Me.uZusDruckverlust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uZusDruckverlust.Enable1 = True
        Me.uZusDruckverlust.Enable2 = True
        Me.uZusDruckverlust.Location = New System.Drawing.Point(3, 3)
        Me.uZusDruckverlust.Name = "uZusDruckverlust"
        Me.uZusDruckverlust.Size = New System.Drawing.Size(353, 24)
        Me.uZusDruckverlust.TabIndex = 0
        Me.uZusDruckverlust.TextDef = "Zusätzlicher Druckverlust"
        Me.uZusDruckverlust.TextId = "LblZusDruckverlustZuluft"
        Me.uZusDruckverlust.UnitDef = "Pa"
        Me.uZusDruckverlust.UnitId = "E_Druck"
        '
        'UInputUnitProcessVent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblCommon)
        Me.Name = "UInputUnitProcessVent"
        Me.Size = New System.Drawing.Size(359, 500)
        Me.tblCommon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblCommon As Milazo.RenteRa.UTableLayoutPanelNoFlicker
    Friend WithEvents uZusDruckverlust As Milazo.RenteRa.UInputNumeric
    Friend WithEvents uAussenluftModul As Milazo.RenteRa.UInputCombo

End Class
