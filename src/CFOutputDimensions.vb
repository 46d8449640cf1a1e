Option Explicit On
Option Strict On

Partial Public Class CFOutputDimensions
    Inherits CFRichTextBoxBase
    Implements IOutput

#Region " Constructor"

    ''' <summary>
    ''' Text for this output is taken from the dimensions resource set.
    ''' </summary>
    Public Sub New(ByVal i_nTabIndex As Integer, ByVal io_rtbText As RichTextBox)
        MyBase.New(i_nTabIndex, io_rtbText, CFRessourcenmanager.EResourceTypes.ResOutputDimensions)
    End Sub

#End Region

#Region " Interface members"

    Public Overrides ReadOnly Property TabIndex() As Integer Implements IOutput.TabIndex 'Klassen
        Get
            Return MyBase.TabIndex
        End Get

    End Property

    Public Overrides ReadOnly Property RtbTextBox() As System.Windows.Forms.RichTextBox Implements IOutput.RtbTextBox 'Klassen
        Get
            Return MyBase.RtbTextBox
        End Get

    End Property

    ''' <summary>
    ''' Delegates to the base Clear, which empties the shared rich text box.
    ''' </summary>
    Public Sub ClearData() Implements IOutput.ClearData
        Clear()
    End Sub

    ''' <summary>
    ''' Shows the dimension drawing of the unit type. The image reaches the read-only box through
    ''' the clipboard, as the HX diagram does; the user's clipboard data is put back after.
    ''' </summary>
    Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean Implements IOutput.FillData
        Me.m_oResult = i_oResult

        Try
            Dim device As CCommon.TDeviceDescription = CType(i_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)
            Dim strImage As String = CFDataCommon.GetImage(device.Family, CStr(i_oResult.oResults.Value("Gtyp")))
            Dim oImage As Image = CFRessourcenmanager.GetInstance().Image(strImage)

            ' Keep what the user copied: take its data before the paste and put it back after.
            Dim oUserData As New DataObject()
            Dim oClipboard As IDataObject = Clipboard.GetDataObject()
            ' An empty clipboard has no data object; it is left empty again after the paste.
            For Each strFormat As String In If(oClipboard Is Nothing, New String() {}, oClipboard.GetFormats(False))
                ' Text follows from UnicodeText; set as well, Mono keeps its ANSI copy for both.
                If strFormat <> DataFormats.Text Then oUserData.SetData(strFormat, oClipboard.GetData(strFormat))
            Next

            Clipboard.Clear()
            Clipboard.SetImage(oImage)
            m_rtbText.ReadOnly = False
            If Clipboard.ContainsImage() Then
                m_rtbText.Paste()
            End If
            m_rtbText.ReadOnly = True
            Clipboard.SetDataObject(oUserData, True)

        Catch ex As Exception
            AddNotImplemented()
        End Try

        Return True
    End Function

    Public Overrides Sub LockUpdates() Implements IOutput.LockUpdates
        MyBase.LockUpdates()
    End Sub

    Public Overrides Sub UnlockUpdates()
        MyBase.UnlockUpdates()
    End Sub

#End Region

End Class
