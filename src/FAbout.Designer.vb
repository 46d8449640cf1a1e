<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FAbout))
        Me.rtbInfo = New System.Windows.Forms.RichTextBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ptbInfo = New System.Windows.Forms.PictureBox
        Me.bnClose = New Milazo.RenteRa.UButton(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ptbInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rtbInfo
        '
        Me.rtbInfo.BackColor = System.Drawing.SystemColors.Control
        Me.rtbInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.rtbInfo, 2)
        Me.rtbInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtbInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbInfo.Location = New System.Drawing.Point(210, 10)
        Me.rtbInfo.Margin = New System.Windows.Forms.Padding(10)
        Me.rtbInfo.Name = "rtbInfo"
        Me.rtbInfo.ReadOnly = True
        Me.TableLayoutPanel1.SetRowSpan(Me.rtbInfo, 2)
        Me.rtbInfo.Size = New System.Drawing.Size(513, 308)
        Me.rtbInfo.TabIndex = 7
        Me.rtbInfo.Text = ""
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ptbInfo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.rtbInfo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.bnClose, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(733, 368)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'ptbInfo
        '
        Me.ptbInfo.Location = New System.Drawing.Point(10, 10)
        Me.ptbInfo.Margin = New System.Windows.Forms.Padding(10, 10, 10, 3)
        Me.ptbInfo.Name = "ptbInfo"
        Me.ptbInfo.Size = New System.Drawing.Size(180, 83)
        Me.ptbInfo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptbInfo.TabIndex = 0
        Me.ptbInfo.TabStop = False
        '
        'bnClose
        '
        Me.bnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bnClose.Location = New System.Drawing.Point(536, 331)
        Me.bnClose.Margin = New System.Windows.Forms.Padding(3, 3, 10, 6)
        Me.bnClose.Name = "bnClose"
        Me.bnClose.Size = New System.Drawing.Size(187, 31)
        Me.bnClose.TabIndex = 8
        Me.bnClose.Text = "Schliessen"
        Me.bnClose.TextDef = "Schliessen"
        Me.bnClose.TextId = "BnClose"
        Me.bnClose.UseVisualStyleBackColor = True
        '
        'FAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(733, 368)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About HK-Select"
        Me.TextDef = "About HK-Select"
        Me.TextId = "FrmAbout"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ptbInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ptbInfo As System.Windows.Forms.PictureBox
    Friend WithEvents rtbInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents bnClose As Milazo.RenteRa.UButton

End Class
