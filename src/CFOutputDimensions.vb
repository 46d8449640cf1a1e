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
    ''' the clipboard, as the HX diagram does.
    ''' </summary>
    Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean Implements IOutput.FillData
        Me.m_oResult = i_oResult

        Try
            Dim device As CCommon.TDeviceDescription = CType(i_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)
            Dim strImage As String = CFDataCommon.GetImage(device.Family, CStr(i_oResult.oResults.Value("Gtyp")))
            Dim oImage As Image = CFRessourcenmanager.GetInstance().Image(strImage)

            Clipboard.Clear()
            Clipboard.SetImage(oImage)
            m_rtbText.ReadOnly = False
            If Clipboard.ContainsImage() Then
                m_rtbText.Paste()
            End If
            m_rtbText.ReadOnly = True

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
