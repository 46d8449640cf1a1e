' Shows the prepared PDF for a calculated device in an embedded browser on an output tab. FillData
' finds the PDF from the device family and the "Gtyp" result through CFDataCommon, keeps its file
' URI, and writes the URI or a not-found note into the rich text box. The browser loads only when
' Navigate runs, either from the show button's Click or from ClearData. ClearData empties the URI,
' so the browser shows a blank page.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Math
Imports System.Windows.Forms

Public Class CFOutputPDF
  Inherits CFRichTextBoxBase
  Implements IOutput

  Private WithEvents m_bnShowButton As Button
  Private m_wbPDF As WebBrowser
  ''' <summary>
  ''' An empty string means there is no PDF, and Navigate then loads about:blank.
  ''' </summary>
  Private m_strPDFUrl As String

  Public Sub New(ByVal i_nTabIndex As Integer, ByVal io_rtbPDF As RichTextBox, ByVal io_bnShowPDF As Button, ByVal io_wbPDF As WebBrowser)
    MyBase.New(i_nTabIndex, io_rtbPDF, CFRessourcenmanager.EResourceTypes.ResText)

    m_bnShowButton = io_bnShowPDF
    m_wbPDF = io_wbPDF

    m_strPDFUrl = ""
  End Sub

  Public Overrides ReadOnly Property TabIndex() As Integer Implements IOutput.TabIndex
    Get
      Return MyBase.TabIndex
    End Get
  End Property

  Public Overrides ReadOnly Property RtbTextBox() As RichTextBox Implements IOutput.RtbTextBox
    Get
      Return MyBase.RtbTextBox
    End Get
  End Property

  Public Sub ClearData() Implements IOutput.ClearData
    Clear()
    m_strPDFUrl = ""
    Navigate()
  End Sub

  ''' <summary>
  ''' Does not navigate itself; the PDF appears only after the show button is clicked.
  ''' </summary>
  Public Function FillData(ByVal i_oResult As CFCalculate.TResult, ByVal i_eSubLanguage As CFRessourcenmanager.ESubLanguage) As Boolean Implements IOutput.FillData
    Dim eFamily As CCommon.EFamilies
    Dim strGtyp As String
    Dim bReturn As Boolean
    Dim strFilePath As String

    Dim device As CCommon.TDeviceDescription = CType(i_oResult.oInput.Input.Value("Device"), CCommon.TDeviceDescription)
    eFamily = device.Family
    strGtyp = CStr(i_oResult.oResults.Value("Gtyp"))

    bReturn = True

    strFilePath = Path.Combine(Application.StartupPath, CFExportDXFFile.FILE_DIRECTORY)

    Dim strFile As String
    strFile = CFDataCommon.GetExportFile(eFamily, strGtyp, CCommon.EExportFileTypes.PDF)
    Dim astrFilesOptionen() As String
    astrFilesOptionen = CFDataCommon.GetExportFileOptionen(eFamily, strGtyp, CCommon.EExportFileTypes.PDF)

    Dim strFilePathSource As String
    strFilePathSource = Path.Combine(strFilePath, strFile)

    If File.Exists(strFilePathSource) Then
      m_strPDFUrl = GetURL(strFilePathSource)
      m_rtbText.Text = m_strPDFUrl
    Else
      ' The URI is cleared on failure, so a later button click shows a blank page instead of the
      ' previous device's PDF.
      m_strPDFUrl = ""
      m_rtbText.Text = String.Format("file not found - {0}", strFilePathSource)
      Return False
    End If

    Return True
  End Function

  Private Function GetURL(ByVal i_strFileName As String) As String
    Dim uriPDF As New Uri(i_strFileName)

    Return uriPDF.AbsoluteUri
  End Function

  Public Overrides Sub LockUpdates() Implements IOutput.LockUpdates
    MyBase.LockUpdates()
  End Sub

  Public Overrides Sub UnlockUpdates()
    MyBase.UnlockUpdates()
  End Sub

  ''' <summary>
  ''' Navigation starts asynchronously; the control is hidden before the call and shown again right
  ''' after it.
  ''' </summary>
  Public Sub Navigate()
    m_wbPDF.Hide()
    If m_strPDFUrl.Length = 0 Then
      m_wbPDF.Navigate("about:blank")
    Else
      m_wbPDF.Navigate(m_strPDFUrl)
    End If
    m_wbPDF.Show()
  End Sub

  Private Sub m_bnShowButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_bnShowButton.Click
    Navigate()
  End Sub

End Class
