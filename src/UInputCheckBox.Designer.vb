<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UInputCheckBox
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
        Me.components = New System.ComponentModel.Container()
        Me.erpError1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.erpError2 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tblMain = New Milazo.RenteRa.UTableLayoutPanelNoFlicker()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblUnit = New System.Windows.Forms.Label()
        Me.chkValue1 = New System.Windows.Forms.CheckBox()
        Me.chkValue2 = New System.Windows.Forms.CheckBox()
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
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblMain.Controls.Add(Me.lblDescription, 0, 0)
        Me.tblMain.Controls.Add(Me.lblUnit, 5, 0)
        Me.tblMain.Controls.Add(Me.chkValue1, 1, 0)
        Me.tblMain.Controls.Add(Me.chkValue2, 3, 0)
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
        Me.lblDescription.Size = New System.Drawing.Size(194, 20)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Bezeichnung"
        '
        'lblUnit
        '
        Me.lblUnit.AutoSize = True
        Me.lblUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUnit.Location = New System.Drawing.Point(333, 6)
        Me.lblUnit.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.lblUnit.Name = "lblUnit"
        Me.lblUnit.Size = New System.Drawing.Size(29, 20)
        Me.lblUnit.TabIndex = 1
        Me.lblUnit.Text = "[?]"
        '
        'chkValue1
        '
        Me.chkValue1.AutoSize = True
        Me.chkValue1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkValue1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkValue1.Location = New System.Drawing.Point(203, 3)
        Me.chkValue1.Name = "chkValue1"
        Me.chkValue1.Size = New System.Drawing.Size(44, 20)
        Me.chkValue1.TabIndex = 2
        Me.chkValue1.UseVisualStyleBackColor = True
        '
        'chkValue2
        '
        Me.chkValue2.AutoSize = True
        Me.chkValue2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkValue2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkValue2.Location = New System.Drawing.Point(268, 3)
        Me.chkValue2.Name = "chkValue2"
        Me.chkValue2.Size = New System.Drawing.Size(44, 20)
        Me.chkValue2.TabIndex = 2
        Me.chkValue2.UseVisualStyleBackColor = True
        '
        'UInputCheckBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblMain)
        Me.Name = "UInputCheckBox"
        CType(Me.erpError1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.erpError2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblMain.ResumeLayout(False)
        Me.tblMain.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblMain As Milazo.RenteRa.UTableLayoutPanelNoFlicker
    Friend WithEvents erpError1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents erpError2 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblUnit As System.Windows.Forms.Label
    Friend WithEvents chkValue1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkValue2 As System.Windows.Forms.CheckBox

End Class
