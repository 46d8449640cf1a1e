Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UDeviceTree
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not m_frmPoupup Is Nothing Then
                m_frmPoupup.Dispose()
                m_frmPoupup = Nothing
            End If
            If Not m_oPopupHelper Is Nothing Then
                m_oPopupHelper.Dispose()
                m_oPopupHelper = Nothing
            End If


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
        Me.tlpPanel = New UTableLayoutPanelNoFlicker()
        Me.edDevice = New System.Windows.Forms.TextBox()
        Me.bnDevices = New System.Windows.Forms.Button()
        Me.tlpPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpPanel
        '
        Me.tlpPanel.ColumnCount = 2
        Me.tlpPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.tlpPanel.Controls.Add(Me.edDevice, 0, 0)
        Me.tlpPanel.Controls.Add(Me.bnDevices, 1, 0)
        Me.tlpPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpPanel.Location = New System.Drawing.Point(0, 0)
        Me.tlpPanel.Name = "tlpPanel"
        Me.tlpPanel.RowCount = 1
        Me.tlpPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpPanel.Size = New System.Drawing.Size(300, 21)
        Me.tlpPanel.TabIndex = 5
        '
        'edDevice
        '
        Me.edDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edDevice.Location = New System.Drawing.Point(0, 0)
        Me.edDevice.Margin = New System.Windows.Forms.Padding(0)
        Me.edDevice.Name = "edDevice"
        Me.edDevice.ReadOnly = True
        Me.edDevice.Size = New System.Drawing.Size(270, 20)
        Me.edDevice.TabIndex = 3
        '
        'bnDevices
        '
        Me.bnDevices.BackColor = System.Drawing.Color.OrangeRed
        Me.bnDevices.Dock = System.Windows.Forms.DockStyle.Top
        Me.bnDevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnDevices.Location = New System.Drawing.Point(270, 0)
        Me.bnDevices.Margin = New System.Windows.Forms.Padding(0)
        Me.bnDevices.Name = "bnDevices"
        Me.bnDevices.Size = New System.Drawing.Size(30, 20)
        Me.bnDevices.TabIndex = 4
        Me.bnDevices.Text = "..."
        Me.bnDevices.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.bnDevices.UseVisualStyleBackColor = False
        '
        'UDeviceTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tlpPanel)
        Me.Name = "UDeviceTree"
        Me.Size = New System.Drawing.Size(300, 21)
        Me.tlpPanel.ResumeLayout(False)
        Me.tlpPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents bnDevices As System.Windows.Forms.Button
    Friend WithEvents edDevice As System.Windows.Forms.TextBox
    Friend WithEvents tlpPanel As UTableLayoutPanelNoFlicker

End Class
