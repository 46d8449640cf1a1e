<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FExportFileSelection
    Inherits UForm

    'Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FExportFileSelection))
        Me.tblMain = New System.Windows.Forms.TableLayoutPanel
        Me.grbFileTypes = New Milazo.RenteRa.UGroupBox(Me.components)
        Me.chkPDF = New Milazo.RenteRa.UCheckBox(Me.components)
        Me.chkSTP = New Milazo.RenteRa.UCheckBox(Me.components)
        Me.chkDXF = New Milazo.RenteRa.UCheckBox(Me.components)
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.bnOk = New Milazo.RenteRa.UButton(Me.components)
        Me.bnCancel = New Milazo.RenteRa.UButton(Me.components)
        Me.tblMain.SuspendLayout()
        Me.grbFileTypes.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblMain
        '
        Me.tblMain.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.tblMain, "tblMain")
        Me.tblMain.Controls.Add(Me.grbFileTypes, 0, 1)
        Me.tblMain.Controls.Add(Me.FlowLayoutPanel1, 0, 2)
        Me.tblMain.Name = "tblMain"
        '
        'grbFileTypes
        '
        Me.grbFileTypes.BackColor = System.Drawing.SystemColors.Control
        Me.grbFileTypes.Controls.Add(Me.chkPDF)
        Me.grbFileTypes.Controls.Add(Me.chkSTP)
        Me.grbFileTypes.Controls.Add(Me.chkDXF)
        resources.ApplyResources(Me.grbFileTypes, "grbFileTypes")
        Me.grbFileTypes.Name = "grbFileTypes"
        Me.grbFileTypes.TabStop = False
        Me.grbFileTypes.TextDef = "Select file types to export"
        Me.grbFileTypes.TextId = "GrbFileTypes"
        '
        'chkPDF
        '
        resources.ApplyResources(Me.chkPDF, "chkPDF")
        Me.chkPDF.Name = "chkPDF"
        Me.chkPDF.TextDef = "PDF files"
        Me.chkPDF.TextId = "ChkPDF"
        Me.chkPDF.UseVisualStyleBackColor = True
        '
        'chkSTP
        '
        resources.ApplyResources(Me.chkSTP, "chkSTP")
        Me.chkSTP.Name = "chkSTP"
        Me.chkSTP.TextDef = "STP files"
        Me.chkSTP.TextId = "ChkSTP"
        Me.chkSTP.UseVisualStyleBackColor = True
        '
        'chkDXF
        '
        resources.ApplyResources(Me.chkDXF, "chkDXF")
        Me.chkDXF.Name = "chkDXF"
        Me.chkDXF.TextDef = "DXF files"
        Me.chkDXF.TextId = "ChkDXF"
        Me.chkDXF.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.bnOk)
        Me.FlowLayoutPanel1.Controls.Add(Me.bnCancel)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'bnOk
        '
        Me.bnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.bnOk, "bnOk")
        Me.bnOk.Name = "bnOk"
        Me.bnOk.TextDef = "OK"
        Me.bnOk.TextId = "BnOK"
        Me.bnOk.UseVisualStyleBackColor = True
        '
        'bnCancel
        '
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.bnCancel, "bnCancel")
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.TextDef = "Abbrechen"
        Me.bnCancel.TextId = "BnAbbrechen"
        Me.bnCancel.UseVisualStyleBackColor = True
        '
        'FExportFileSelection
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bnCancel
        Me.Controls.Add(Me.tblMain)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FExportFileSelection"
        Me.TextId = "FrmExportFiles"
        Me.tblMain.ResumeLayout(False)
        Me.tblMain.PerformLayout()
        Me.grbFileTypes.ResumeLayout(False)
        Me.grbFileTypes.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbFileTypes As Milazo.RenteRa.UGroupBox
    Friend WithEvents tblMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkPDF As Milazo.RenteRa.UCheckBox
    Friend WithEvents chkSTP As Milazo.RenteRa.UCheckBox
    Friend WithEvents chkDXF As Milazo.RenteRa.UCheckBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents bnOk As Milazo.RenteRa.UButton
    Friend WithEvents bnCancel As Milazo.RenteRa.UButton

End Class
