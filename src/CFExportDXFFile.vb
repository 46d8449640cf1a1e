' Copies prepared drawing, model and PDF files from a folder under the application directory to a
' location the user picks. It also reports which of those source files and images are missing.
' ExportFiles asks for a target name and calls ExportFileType once for each requested type. Each
' call asks CFDataCommon for the main file and the option files, then copies each one beside the
' chosen name. CheckExportFiles walks every export type for one family and type and records
' missing paths in a dictionary the caller shares. CheckAllExportFiles runs that check over every
' entry of CFDataCommon.FileResources and appends the summaries.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Reflection
Imports System.Collections.Generic

Public Class CFExportDXFFile

  ''' <summary>
  ''' Folder below Application.StartupPath that holds the source files; CFOutputPDF uses the same
  ''' constant.
  ''' </summary>
  Public Const FILE_DIRECTORY = "DXF-STP-PDF"
  Public Const FILE_FILTER = "*.*|*.*"
  ''' <summary>
  ''' These are resource keys passed to CFRessourcenmanager.GetText, not the text that is shown.
  ''' </summary>
  Public Const MSG_FILE_NOT_FOUND = "MsgErrorFileNotFound"
  Public Const MSG_ERROR_CREATE_FILE = "MsgErrorCreateFile"
  Public Const TITLE_MSG_ERROR_PATH = "TitleMsgErrorPath"

  ''' <summary>
  ''' Returns True only when every requested type copied fully, and also when no type was requested.
  ''' It returns False on cancel, on a missing source file or on an exception.
  ''' </summary>
  Public Shared Function ExportFiles(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strGtyp As String, ByVal i_bExportDXF As Boolean, ByVal i_bExportSTP As Boolean, ByVal i_bExportPDF As Boolean) As Boolean
    Dim bReturn As Boolean

    Dim sdlgFile As New SaveFileDialog()
    sdlgFile.Filter = FILE_FILTER
    ' Slashes are removed so the type can serve as a file name, for example "A/B" becomes "AB".
    sdlgFile.FileName = i_strGtyp.Replace("/", "")
    ' Starts the dialog at the root of the drive holding the application, such as "C:\".
    sdlgFile.InitialDirectory = System.IO.Path.GetPathRoot(Application.StartupPath)

    Using sdlgFile
      ' Cancel leaves before bReturn is set, so the function returns False, and the Using block
      ' still disposes the dialog.
      If sdlgFile.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Function
      Try

        Dim strFileTarget As String
        strFileTarget = sdlgFile.FileName
        bReturn = True
        If i_bExportDXF = True Then
          ' And evaluates both operands, so the later types are still exported after an earlier
          ' one fails.
          bReturn = bReturn And ExportFileType(i_eFamily, i_strGtyp, CCommon.EExportFileTypes.DXF, strFileTarget)
        End If
        If i_bExportSTP = True Then
          bReturn = bReturn And ExportFileType(i_eFamily, i_strGtyp, CCommon.EExportFileTypes.STP, strFileTarget)
        End If
        If i_bExportPDF = True Then
          bReturn = bReturn And ExportFileType(i_eFamily, i_strGtyp, CCommon.EExportFileTypes.PDF, strFileTarget)
        End If
      Catch exErr As Exception
        ' The localized message takes the exception text as {0}. A failed File.Copy, for example
        ' to a folder that cannot be written, lands here and stops the remaining types.
        MsgBox(String.Format(CFRessourcenmanager.GetInstance().GetText(MSG_ERROR_CREATE_FILE, CFRessourcenmanager.EResourceTypes.ResText), exErr.Message), MsgBoxStyle.Critical, CFRessourcenmanager.GetInstance().GetText(TITLE_MSG_ERROR_PATH, CFRessourcenmanager.EResourceTypes.ResText))
        bReturn = False
      End Try
    End Using

    Return bReturn
  End Function

  ''' <summary>
  ''' The target prefix is the full path chosen in the dialog. If the user picks "D:\out\X1" and the
  ''' source is "X1.dxf", the copy goes to "D:\out\X1_X1.dxf", and an existing file is overwritten.
  ''' </summary>
  Private Shared Function ExportFileType(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strGtyp As String, ByVal i_eExportFileType As CCommon.EExportFileTypes, ByVal i_strTargetPrefix As String) As Boolean

    Dim bReturn As Boolean = True

    Dim strFilePath As String
    strFilePath = Path.Combine(Application.StartupPath, FILE_DIRECTORY)

    Dim strFile As String
    strFile = CFDataCommon.GetExportFile(i_eFamily, i_strGtyp, i_eExportFileType)
    Dim astrFilesOptionen() As String
    astrFilesOptionen = CFDataCommon.GetExportFileOptionen(i_eFamily, i_strGtyp, i_eExportFileType)

    Dim strFilePathSource As String
    strFilePathSource = Path.Combine(strFilePath, strFile)

    Dim strFilePathTarget As String
    strFilePathTarget = String.Format("{0}_{1}", i_strTargetPrefix, strFile)

    If File.Exists(strFilePathSource) Then
      File.Copy(strFilePathSource, strFilePathTarget, True)
    Else
      ' A missing main file only marks failure; the option files below are still copied.
      bReturn = False
      MessageBox.Show(String.Format(CFRessourcenmanager.GetInstance().GetText(MSG_FILE_NOT_FOUND, CFRessourcenmanager.EResourceTypes.ResText), strFilePathSource), CFRessourcenmanager.GetInstance().GetText(TITLE_MSG_ERROR_PATH, CFRessourcenmanager.EResourceTypes.ResText), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End If

    ' Each option file is handled on its own, so one missing file shows a message but does not
    ' stop the rest.
    For Each strFileOption In astrFilesOptionen
      Dim strFilePathSourceOption As String
      strFilePathSourceOption = Path.Combine(strFilePath, strFileOption)

      Dim strFilePathTargetOption As String
      strFilePathTargetOption = String.Format("{0}_{1}", i_strTargetPrefix, strFileOption)

      If File.Exists(strFilePathSourceOption) Then
        File.Copy(strFilePathSourceOption, strFilePathTargetOption, True)
      Else
        bReturn = False
        MessageBox.Show(String.Format(CFRessourcenmanager.GetInstance().GetText(MSG_FILE_NOT_FOUND, CFRessourcenmanager.EResourceTypes.ResText), strFilePathSourceOption), CFRessourcenmanager.GetInstance().GetText(TITLE_MSG_ERROR_PATH, CFRessourcenmanager.EResourceTypes.ResText), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      End If
    Next

    Return bReturn
  End Function

  ''' <summary>
  ''' Builds one line per checked path, "ok:" or "??:" followed by the full path and CRLF. Only
  ''' missing paths are added to io_dicMissingFiles.
  ''' </summary>
  Public Shared Function CheckExportFiles(ByVal i_eFamily As CCommon.EFamilies, ByVal i_strGtyp As String, ByRef io_dicMissingFiles As Dictionary(Of String, String)) As String

    Dim bReturn As Boolean = True
    Dim strFileDlg As String = ""

    Dim strFilePathSource As String
    strFilePathSource = Path.Combine(Application.StartupPath, FILE_DIRECTORY)

    ' Checks every value of EExportFileTypes, not only the types a user might export.
    For Each eExportFileType As CCommon.EExportFileTypes In System.Enum.GetValues(GetType(CCommon.EExportFileTypes))

      Dim strFile As String
      strFile = CFDataCommon.GetExportFile(i_eFamily, i_strGtyp, eExportFileType)
      Dim astrFilesOptionen() As String
      astrFilesOptionen = CFDataCommon.GetExportFileOptionen(i_eFamily, i_strGtyp, eExportFileType)

      Dim strFilePathSourceType As String
      strFilePathSourceType = Path.Combine(strFilePathSource, strFile)

      If File.Exists(strFilePathSourceType) Then
        strFileDlg = String.Format("{0}ok:{1}{2}", strFileDlg, strFilePathSourceType, ControlChars.CrLf)
      Else
        strFileDlg = String.Format("{0}??:{1}{2}", strFileDlg, strFilePathSourceType, ControlChars.CrLf)
        ' The ContainsKey guard stops Dictionary.Add from throwing when the same path appears
        ' under several types or resources.
        If io_dicMissingFiles.ContainsKey(strFilePathSourceType) = False Then io_dicMissingFiles.Add(strFilePathSourceType, "not found")
      End If

      For Each strFileOption In astrFilesOptionen
        Dim strFilePathSourceOption As String
        strFilePathSourceOption = Path.Combine(strFilePathSource, strFileOption)

        If File.Exists(strFilePathSourceOption) Then
          strFileDlg = String.Format("{0}ok:{1}{2}", strFileDlg, strFilePathSourceOption, ControlChars.CrLf)
        Else
          strFileDlg = String.Format("{0}??:{1}{2}", strFileDlg, strFilePathSourceOption, ControlChars.CrLf)
          If io_dicMissingFiles.ContainsKey(strFilePathSourceOption) = False Then io_dicMissingFiles.Add(strFilePathSourceOption, "not found")
        End If
      Next

    Next

    Return strFileDlg
  End Function

  ''' <summary>
  ''' Returns a text report: a "Validate" header and the CheckExportFiles lines for each resource,
  ''' then the summaries.
  ''' </summary>
  Public Shared Function CheckAllExportFiles() As String

    Dim strMsg As String
    strMsg = ""

    Dim dicMissingFiles As New Dictionary(Of String, String)
    Dim dicMissingImages As New Dictionary(Of String, String)
    For Each cFileResource As CFDataCommon.CDataCommonEntry In CFDataCommon.FileResources

      strMsg = String.Format("{0}Validate {1} - {2}{3}", strMsg, cFileResource.eFamily, cFileResource.strTyp, ControlChars.CrLf)

      Dim strRC As String
      strRC = CheckExportFiles(cFileResource.eFamily, cFileResource.strTyp, dicMissingFiles)

      strMsg = String.Format("{0}{1}{2}", strMsg, strRC, ControlChars.CrLf)

      Try
        Dim imgRC As Image
        ' A Nothing result and an exception are both counted as a missing image.
        imgRC = CFRessourcenmanager.GetInstance().Image(cFileResource.strImage)
        If IsNothing(imgRC) Then
          ' Keyed by type, so only the first missing image of each type is listed.
          If dicMissingImages.ContainsKey(cFileResource.strTyp) = False Then dicMissingImages.Add(cFileResource.strTyp, cFileResource.strImage)
        End If
      Catch ex As Exception
        If dicMissingImages.ContainsKey(cFileResource.strTyp) = False Then dicMissingImages.Add(cFileResource.strTyp, cFileResource.strImage)
      End Try
    Next

    If dicMissingFiles.Count > 0 Then
      ' {1} appears twice, so each summary header has a line break before it and after it.
      strMsg = String.Format("{0}{1}Missing files summary:{1}", strMsg, ControlChars.CrLf)
      For Each strMissingFile As String In dicMissingFiles.Keys
        strMsg = String.Format("{0}{1}{2}", strMsg, strMissingFile, ControlChars.CrLf)
      Next
    End If

    If dicMissingImages.Count > 0 Then
      strMsg = String.Format("{0}{1}Missing Images summary:{1}", strMsg, ControlChars.CrLf)
      For Each strMissingImageTyp As String In dicMissingImages.Keys
        strMsg = String.Format("{0}{1} - {2}{3}", strMsg, strMissingImageTyp, dicMissingImages(strMissingImageTyp), ControlChars.CrLf)
      Next
    End If

    Return strMsg
  End Function

End Class
