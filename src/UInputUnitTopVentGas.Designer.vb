<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UInputUnitTopVentGas
    Inherits UInputUnitBase

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.tblCommon = New Milazo.RenteRa.UTableLayoutPanelNoFlicker()
        Me.uMindestAussenluftMenge = New Milazo.RenteRa.UInputNumeric()
        Me.uZusDruckverlust = New Milazo.RenteRa.UInputNumeric()
        Me.uZusDruckverlustAbluft = New Milazo.RenteRa.UInputNumeric()
        Me.uDrehzahl = New Milazo.RenteRa.UInputCombo()
        Me.uFilter = New Milazo.RenteRa.UInputCheckBox()
        Me.uMischluft = New Milazo.RenteRa.UInputCheckBox()
        Me.uMontage = New Milazo.RenteRa.UInputCombo()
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
        Me.tblCommon.Controls.Add(Me.uMindestAussenluftMenge, 0, 0)
        Me.tblCommon.Controls.Add(Me.uZusDruckverlust, 0, 1)
        Me.tblCommon.Controls.Add(Me.uZusDruckverlustAbluft, 0, 2)
        Me.tblCommon.Controls.Add(Me.uDrehzahl, 0, 5)
        Me.tblCommon.Controls.Add(Me.uFilter, 0, 3)
        Me.tblCommon.Controls.Add(Me.uMischluft, 0, 4)
        Me.tblCommon.Controls.Add(Me.uMontage, 0, 7)
        Me.tblCommon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblCommon.Location = New System.Drawing.Point(0, 0)
        Me.tblCommon.Name = "tblCommon"
        Me.tblCommon.RowCount = 15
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
        Me.tblCommon.Size = New System.Drawing.Size(359, 466)
        Me.tblCommon.TabIndex = 1
        '
        'uMindestAussenluftMenge
        '
        Me.uMindestAussenluftMenge.BaseType = GetType(Double)
        Me.tblCommon.SetColumnSpan(Me.uMindestAussenluftMenge, 4)
        Me.uMindestAussenluftMenge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uMindestAussenluftMenge.Enable1 = True
        Me.uMindestAussenluftMenge.Enable2 = True
        Me.uMindestAussenluftMenge.Location = New System.Drawing.Point(3, 3)
        Me.uMindestAussenluftMenge.Name = "uMindestAussenluftMenge"
        Me.uMindestAussenluftMenge.Size = New System.Drawing.Size(353, 24)
        Me.uMindestAussenluftMenge.TabIndex = 0
        Me.uMindestAussenluftMenge.TextDef = "Mindestaussenluftmenge"
        Me.uMindestAussenluftMenge.TextId = "LblMindestAussenluftMenge"
        Me.uMindestAussenluftMenge.UnitDef = "%"
        Me.uMindestAussenluftMenge.UnitId = "E_Prozent"
        '
        'uZusDruckverlust
        '
        Me.uZusDruckverlust.BaseType = GetType(Double)
        Me.tblCommon.SetColumnSpan(Me.uZusDruckverlust, 4)
        Me.uZusDruckverlust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uZusDruckverlust.Enable1 = True
        Me.uZusDruckverlust.Enable2 = True
        Me.uZusDruckverlust.Location = New System.Drawing.Point(3, 33)
        Me.uZusDruckverlust.Name = "uZusDruckverlust"
        Me.uZusDruckverlust.Size = New System.Drawing.Size(353, 24)
        Me.uZusDruckverlust.TabIndex = 1
        Me.uZusDruckverlust.TextDef = "Zusätzlicher Druckverlust"
        Me.uZusDruckverlust.TextId = "LblZusDruckverlustZuluft"
        Me.uZusDruckverlust.UnitDef = "Pa"
        Me.uZusDruckverlust.UnitId = "E_Druck"
        '
        'uZusDruckverlustAbluft
        '
        Me.uZusDruckverlustAbluft.BaseType = GetType(Double)
        Me.tblCommon.SetColumnSpan(Me.uZusDruckverlustAbluft, 4)
        Me.uZusDruckverlustAbluft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uZusDruckverlustAbluft.Enable1 = True
        Me.uZusDruckverlustAbluft.Enable2 = True
        Me.uZusDruckverlustAbluft.Location = New System.Drawing.Point(3, 63)
        Me.uZusDruckverlustAbluft.Name = "uZusDruckverlustAbluft"
        Me.uZusDruckverlustAbluft.Size = New System.Drawing.Size(353, 24)
        Me.uZusDruckverlustAbluft.TabIndex = 2
        Me.uZusDruckverlustAbluft.TextDef = "Zusätzlicher Druckverlust abluftseitig"
        Me.uZusDruckverlustAbluft.TextId = "LblZusDruckverlustAbluft"
        Me.uZusDruckverlustAbluft.UnitDef = "Pa"
        Me.uZusDruckverlustAbluft.UnitId = "E_Druck"
        '
        'uDrehzahl
        '
        Me.tblCommon.SetColumnSpan(Me.uDrehzahl, 4)
        Me.uDrehzahl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uDrehzahl.Location = New System.Drawing.Point(3, 153)
        Me.uDrehzahl.Name = "uDrehzahl"
        Me.uDrehzahl.Size = New System.Drawing.Size(353, 24)
        Me.uDrehzahl.TabIndex = 8
        Me.uDrehzahl.TextDef = "Drehzahl"
        Me.uDrehzahl.TextId = "LblDrehzahl"
        '
        'uFilter
        '
        Me.tblCommon.SetColumnSpan(Me.uFilter, 4)
        Me.uFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uFilter.Enable1 = True
        Me.uFilter.Enable2 = True
        Me.uFilter.Location = New System.Drawing.Point(3, 93)
        Me.uFilter.Name = "uFilter"
        Me.uFilter.Size = New System.Drawing.Size(353, 24)
        Me.uFilter.TabIndex = 9
        Me.uFilter.TextDef = "Filterung"
        Me.uFilter.TextId = "LblFilter"
        Me.uFilter.Unit = ""
        '
        'uMischluft
        '
        Me.tblCommon.SetColumnSpan(Me.uMischluft, 4)
        Me.uMischluft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uMischluft.Enable1 = True
        Me.uMischluft.Enable2 = True
        Me.uMischluft.Location = New System.Drawing.Point(3, 123)
        Me.uMischluft.Name = "uMischluft"
        Me.uMischluft.Size = New System.Drawing.Size(353, 24)
        Me.uMischluft.TabIndex = 9
        Me.uMischluft.TextDef = "Mischluft (20% Aussenluft)"
        Me.uMischluft.TextId = "LblMischluft"
        Me.uMischluft.Unit = ""
        '
        'uMontage
        '
        Me.tblCommon.SetColumnSpan(Me.uMontage, 4)
        Me.uMontage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uMontage.Location = New System.Drawing.Point(3, 213)
        Me.uMontage.Name = "uMontage"
        Me.uMontage.Size = New System.Drawing.Size(353, 24)
        Me.uMontage.TabIndex = 10
        Me.uMontage.TextDef = "Montage"
        Me.uMontage.TextId = "LblMontage"
        '
        'UInputUnitTopVentGas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblCommon)
        Me.Name = "UInputUnitTopVentGas"
        Me.Size = New System.Drawing.Size(359, 466)
        Me.tblCommon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblCommon As Milazo.RenteRa.UTableLayoutPanelNoFlicker
    Friend WithEvents uMindestAussenluftMenge As Milazo.RenteRa.UInputNumeric
    Friend WithEvents uZusDruckverlust As Milazo.RenteRa.UInputNumeric
    Friend WithEvents uZusDruckverlustAbluft As Milazo.RenteRa.UInputNumeric
    Friend WithEvents uDrehzahl As Milazo.RenteRa.UInputCombo
    Friend WithEvents uFilter As Milazo.RenteRa.UInputCheckBox
    Friend WithEvents uMischluft As Milazo.RenteRa.UInputCheckBox
    Friend WithEvents uMontage As Milazo.RenteRa.UInputCombo
End Class
