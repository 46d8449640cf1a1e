<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UInputUnitTopVent
    Inherits UInputUnitBase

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
        Me.tblCommon = New Milazo.RenteRa.UTableLayoutPanelNoFlicker()
        Me.uNominalVolumenstrom = New Milazo.RenteRa.UInputCheckBox()
        Me.uEffVolumenStrom = New Milazo.RenteRa.UInputNumeric()
        Me.uMindestAussenluftMenge = New Milazo.RenteRa.UInputNumeric()
        Me.uZusDruckverlust = New Milazo.RenteRa.UInputNumeric()
        Me.uDrehzahl = New Milazo.RenteRa.UInputCombo()
        Me.uSchalldaempfer = New Milazo.RenteRa.UInputCheckBox()
        Me.uFilter = New Milazo.RenteRa.UInputCombo()
        Me.uZusRegisterEL = New Milazo.RenteRa.UInputCheckBox()
        Me.uZusRegister = New Milazo.RenteRa.UInputCheckBox()
        Me.uTVorlauf = New Milazo.RenteRa.UInputNumeric()
        Me.uTRuecklauf = New Milazo.RenteRa.UInputNumeric()
        Me.uMedium = New Milazo.RenteRa.UInputCombo()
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
        Me.tblCommon.Controls.Add(Me.uMedium, 0, 14)
        Me.tblCommon.Controls.Add(Me.uTRuecklauf, 0, 13)
        Me.tblCommon.Controls.Add(Me.uTVorlauf, 0, 12)
        Me.tblCommon.Controls.Add(Me.uZusRegister, 0, 11)
        Me.tblCommon.Controls.Add(Me.uZusRegisterEL, 0, 10)
        Me.tblCommon.Controls.Add(Me.uNominalVolumenstrom, 0, 8)
        Me.tblCommon.Controls.Add(Me.uEffVolumenStrom, 0, 9)
        Me.tblCommon.Controls.Add(Me.uMindestAussenluftMenge, 0, 0)
        Me.tblCommon.Controls.Add(Me.uZusDruckverlust, 0, 1)
        Me.tblCommon.Controls.Add(Me.uDrehzahl, 0, 6)
        Me.tblCommon.Controls.Add(Me.uSchalldaempfer, 0, 4)
        Me.tblCommon.Controls.Add(Me.uFilter, 0, 3)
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
        Me.tblCommon.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblCommon.Size = New System.Drawing.Size(359, 466)
        Me.tblCommon.TabIndex = 0
        '
        'uNominalVolumenstrom
        '
        Me.tblCommon.SetColumnSpan(Me.uNominalVolumenstrom, 4)
        Me.uNominalVolumenstrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uNominalVolumenstrom.Enable1 = True
        Me.uNominalVolumenstrom.Enable2 = True
        Me.uNominalVolumenstrom.Location = New System.Drawing.Point(3, 243)
        Me.uNominalVolumenstrom.Name = "uNominalVolumenstrom"
        Me.uNominalVolumenstrom.Size = New System.Drawing.Size(353, 24)
        Me.uNominalVolumenstrom.TabIndex = 5
        Me.uNominalVolumenstrom.TextDef = "Nominaler Volumenstrom benutzen"
        Me.uNominalVolumenstrom.TextId = "LblNominalVolumenstromBenutzen"
        Me.uNominalVolumenstrom.Unit = ""
        '
        'uEffVolumenStrom
        '
        Me.uEffVolumenStrom.BaseType = GetType(Integer)
        Me.tblCommon.SetColumnSpan(Me.uEffVolumenStrom, 4)
        Me.uEffVolumenStrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uEffVolumenStrom.Enable1 = True
        Me.uEffVolumenStrom.Enable2 = True
        Me.uEffVolumenStrom.Location = New System.Drawing.Point(3, 273)
        Me.uEffVolumenStrom.Name = "uEffVolumenStrom"
        Me.uEffVolumenStrom.Size = New System.Drawing.Size(353, 24)
        Me.uEffVolumenStrom.TabIndex = 6
        Me.uEffVolumenStrom.TextDef = "Eff. Volumenstrom"
        Me.uEffVolumenStrom.TextId = "LblEffVolumenstrom"
        Me.uEffVolumenStrom.UnitDef = "m³/h"
        Me.uEffVolumenStrom.UnitId = "E_Volumenstrom"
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
        'uDrehzahl
        '
        Me.tblCommon.SetColumnSpan(Me.uDrehzahl, 4)
        Me.uDrehzahl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uDrehzahl.Location = New System.Drawing.Point(3, 183)
        Me.uDrehzahl.Name = "uDrehzahl"
        Me.uDrehzahl.Size = New System.Drawing.Size(353, 24)
        Me.uDrehzahl.TabIndex = 4
        Me.uDrehzahl.TextDef = "Drehzahl"
        Me.uDrehzahl.TextId = "LblDrehzahl"
        '
        'uSchalldaempfer
        '
        Me.tblCommon.SetColumnSpan(Me.uSchalldaempfer, 4)
        Me.uSchalldaempfer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uSchalldaempfer.Enable1 = True
        Me.uSchalldaempfer.Enable2 = True
        Me.uSchalldaempfer.Location = New System.Drawing.Point(3, 123)
        Me.uSchalldaempfer.Name = "uSchalldaempfer"
        Me.uSchalldaempfer.Size = New System.Drawing.Size(353, 24)
        Me.uSchalldaempfer.TabIndex = 3
        Me.uSchalldaempfer.TextDef = "Schalldämpfer"
        Me.uSchalldaempfer.TextId = "LblSchalldaempfer"
        Me.uSchalldaempfer.Unit = ""
        '
        'uFilter
        '
        Me.tblCommon.SetColumnSpan(Me.uFilter, 4)
        Me.uFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uFilter.Location = New System.Drawing.Point(3, 93)
        Me.uFilter.Name = "uFilter"
        Me.uFilter.Size = New System.Drawing.Size(353, 24)
        Me.uFilter.TabIndex = 2
        Me.uFilter.TextDef = "Filterung"
        Me.uFilter.TextId = "LblFilter"
        '
        'uZusRegisterEL
        '
        Me.tblCommon.SetColumnSpan(Me.uZusRegisterEL, 4)
        Me.uZusRegisterEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uZusRegisterEL.Enable1 = True
        Me.uZusRegisterEL.Enable2 = True
        Me.uZusRegisterEL.Location = New System.Drawing.Point(3, 303)
        Me.uZusRegisterEL.Name = "uZusRegisterEL"
        Me.uZusRegisterEL.Size = New System.Drawing.Size(353, 24)
        Me.uZusRegisterEL.TabIndex = 7
        Me.uZusRegisterEL.TextDef = "Zus. elektrisches Heizregister"
        Me.uZusRegisterEL.TextId = "LblZusRegisterEL"
        Me.uZusRegisterEL.Unit = ""
        '
        'uZusRegister
        '
        Me.tblCommon.SetColumnSpan(Me.uZusRegister, 4)
        Me.uZusRegister.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uZusRegister.Enable1 = True
        Me.uZusRegister.Enable2 = True
        Me.uZusRegister.Location = New System.Drawing.Point(3, 333)
        Me.uZusRegister.Name = "uZusRegister"
        Me.uZusRegister.Size = New System.Drawing.Size(353, 24)
        Me.uZusRegister.TabIndex = 8
        Me.uZusRegister.TextDef = "Zus. Heizregister"
        Me.uZusRegister.TextId = "LblZusRegister"
        Me.uZusRegister.Unit = ""
        '
        'uTVorlauf
        '
        Me.uTVorlauf.BaseType = GetType(Double)
        Me.tblCommon.SetColumnSpan(Me.uTVorlauf, 4)
        Me.uTVorlauf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uTVorlauf.Enable1 = True
        Me.uTVorlauf.Enable2 = True
        Me.uTVorlauf.Location = New System.Drawing.Point(3, 363)
        Me.uTVorlauf.Name = "uTVorlauf"
        Me.uTVorlauf.Size = New System.Drawing.Size(353, 24)
        Me.uTVorlauf.TabIndex = 9
        Me.uTVorlauf.TextDef = "Vorlauf"
        Me.uTVorlauf.TextId = "LblVorlauf"
        Me.uTVorlauf.UnitDef = "°C"
        Me.uTVorlauf.UnitId = "E_Temperatur"
        '
        'uTRuecklauf
        '
        Me.uTRuecklauf.BaseType = GetType(Double)
        Me.tblCommon.SetColumnSpan(Me.uTRuecklauf, 4)
        Me.uTRuecklauf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uTRuecklauf.Enable1 = True
        Me.uTRuecklauf.Enable2 = True
        Me.uTRuecklauf.Location = New System.Drawing.Point(3, 393)
        Me.uTRuecklauf.Name = "uTRuecklauf"
        Me.uTRuecklauf.Size = New System.Drawing.Size(353, 24)
        Me.uTRuecklauf.TabIndex = 10
        Me.uTRuecklauf.TextDef = "Rücklauf"
        Me.uTRuecklauf.TextId = "LblRuecklauf"
        Me.uTRuecklauf.UnitDef = "°C"
        Me.uTRuecklauf.UnitId = "E_Temperatur"
        '
        'uMedium
        '
        Me.tblCommon.SetColumnSpan(Me.uMedium, 4)
        Me.uMedium.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uMedium.Location = New System.Drawing.Point(3, 423)
        Me.uMedium.Name = "uMedium"
        Me.uMedium.Size = New System.Drawing.Size(353, 40)
        Me.uMedium.TabIndex = 11
        Me.uMedium.TextDef = "Medium"
        Me.uMedium.TextId = "LblMedium"
        '
        'UInputUnitTopVent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblCommon)
        Me.Name = "UInputUnitTopVent"
        Me.Size = New System.Drawing.Size(359, 466)
        Me.tblCommon.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblCommon As Milazo.RenteRa.UTableLayoutPanelNoFlicker
    Friend WithEvents uMindestAussenluftMenge As Milazo.RenteRa.UInputNumeric
    Friend WithEvents uZusDruckverlust As Milazo.RenteRa.UInputNumeric
    Friend WithEvents uDrehzahl As Milazo.RenteRa.UInputCombo
    Friend WithEvents uSchalldaempfer As Milazo.RenteRa.UInputCheckBox
    Friend WithEvents uFilter As Milazo.RenteRa.UInputCombo
    Friend WithEvents uNominalVolumenstrom As Milazo.RenteRa.UInputCheckBox
    Friend WithEvents uEffVolumenStrom As Milazo.RenteRa.UInputNumeric
    Friend WithEvents uZusRegisterEL As Milazo.RenteRa.UInputCheckBox
    Friend WithEvents uZusRegister As Milazo.RenteRa.UInputCheckBox
    Friend WithEvents uTVorlauf As Milazo.RenteRa.UInputNumeric
    Friend WithEvents uTRuecklauf As Milazo.RenteRa.UInputNumeric
    Friend WithEvents uMedium As Milazo.RenteRa.UInputCombo

End Class
