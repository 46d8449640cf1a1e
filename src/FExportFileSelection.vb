''' <summary>
''' Asks which export formats (DXF, STP, PDF) to produce; the caller reads the three read-only
''' properties once the dialog has closed with OK. Load applies the language and checks all three
''' boxes. OK is enabled only while at least one box is checked, and Cancel returns
''' DialogResult.Cancel.
''' </summary>
Public Class FExportFileSelection

    Public ReadOnly Property ExportDXF() As Boolean
        Get
            Return Me.chkDXF.Checked
        End Get
    End Property
    Public ReadOnly Property ExportSTP() As Boolean
        Get
            Return Me.chkSTP.Checked
        End Get
    End Property
    Public ReadOnly Property ExportPDF() As Boolean
        Get
            Return Me.chkPDF.Checked
        End Get
    End Property


    Private Sub FExportFileSelection_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles Me.Load

        CHelper.UpdateLanguage(Me)

        chkDXF.Checked = True
        chkSTP.Checked = True
        Me.chkPDF.Checked = True

    End Sub

    Private Sub btnUebernehmen_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles bnOk.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub bnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDXF.CheckedChanged, chkSTP.CheckedChanged, chkPDF.CheckedChanged
        ' Runs for all three checkboxes; unchecking the last checked box gives False here and
        ' disables OK until any box is checked again.
        Me.bnOk.Enabled = Me.chkDXF.Checked Or Me.chkSTP.Checked Or Me.chkPDF.Checked
    End Sub
End Class
