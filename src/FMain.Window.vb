' The main window's menu handlers, startup and shutdown. On load it reads the debug switch from
' the command line, restores language and last device from the ini settings, applies the language,
' syncs the language menu checkmarks, checks the expiry date, fills the sub-language combo, builds
' the device tree and shows the debug tabs only in debug mode. On closing it writes language and
' device back and, when m_bDirtyFlag is set, asks the user, with a Yes keeping the window open.
' The project data dialog sets that flag. Language menu items carry their language code as the
' last two characters of their Name.
Imports System.Text
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Imaging

'-----------------------------------------------------------------------------------
Partial Public Class FMain
    Inherits System.Windows.Forms.Form

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFileExit.Click
        ' Close raises FMain_FormClosing, so exiting from the menu also saves settings and may
        ' prompt.
        Me.Close()
    End Sub '-----------------------------------------------------------------------------------
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miHelpManual.Click, tsBnHelp.Click
        Me.OpenDoku()
    End Sub '-----------------------------------------------------------------------------------
    Private Sub FMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are written before the prompt, so they are saved even when the close is then
        ' cancelled.
        Me.SaveCurrentSettings()
        ' Mono starts with Cancel set when an input box (an empty one, too) fails validation; only
        ' the prompt below keeps the program open.
        e.Cancel = False
        If m_bDirtyFlag Then
            Dim result As MsgBoxResult = MsgBox(CFRessourcenmanager.GetInstance().GetText("MsgProjektDatenSpeichern", CFRessourcenmanager.EResourceTypes.ResText), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, CFRessourcenmanager.GetInstance().GetText("TitelProjektDatenSpeichern", CFRessourcenmanager.EResourceTypes.ResText))
            If result = MsgBoxResult.Yes Then
                ' Only a Yes answer cancels the close; No lets the form close with the project
                ' data unsaved.
                e.Cancel = True
            End If
        End If
    End Sub '-----------------------------------------------------------------------------------
    Private Sub SaveCurrentSettings()
        ' get current language
        Dim eLanguage As CFRessourcenmanager.ESprache = CFRessourcenmanager.GetInstance().GetLanguage()
        ' write language to ini-file
        CCommon.SetInteger(CCommon.APPLICATION_NAME, "UserSettings", "CurrentLanguage", eLanguage)
        ' write current device to ini-file
        If m_eCurrentDevice.Valid = True Then
            ' An invalid device writes nothing, so the ini keeps the device stored earlier.
            CCommon.SetString(CCommon.APPLICATION_NAME, "UserSettings", "CurrentDevice", m_eCurrentDevice.Description)
        End If
    End Sub '-----------------------------------------------------------------------------------
    Private Sub LoadSettings()
        ' read desired language from ini-file
        Dim eLanguage As CFRessourcenmanager.ESprache = CType(CCommon.GetInteger(CCommon.APPLICATION_NAME, "UserSettings", "CurrentLanguage", 1, Integer.MinValue, Integer.MaxValue), CFRessourcenmanager.ESprache)
        ' This must run before HandleLanguageChanged in FMain_Load, which applies the language set
        ' here.
        CFRessourcenmanager.GetInstance().SetLanguage(eLanguage)
        ' read current device from ini-file
        m_strCurrentDevice = CCommon.GetString(CCommon.APPLICATION_NAME, "UserSettings", "CurrentDevice", "")
    End Sub '-----------------------------------------------------------------------------------
    Private Sub FMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aryClArgs As String() = Environment.GetCommandLineArgs()

        For Each strArg As String In aryClArgs
            ' The third argument makes the comparison ignore case; every argument is checked,
            ' including the program path at index 0, and one match is enough.
            If String.Compare(strArg, FMain.CMDLINE_ARG_DEBUG, True) = 0 Then
                m_bDebugMode = True
            End If
        Next
        Me.LoadSettings()

        ' handle language change
        Dim args As System.EventArgs = New System.EventArgs()
        Me.HandleLanguageChanged(args)

        Me.SetCaption("")

        Dim strLanguage As String = CFRessourcenmanager.GetInstance().GetLanguageAsShortCut()
        For Each itemSprache As System.Windows.Forms.ToolStripMenuItem In Me.miSprachen.DropDownItems
            ' The item's Name must end in its two-letter code; for example "miSpracheDE" yields
            ' "DE", which is checked when it matches the current shortcut.
            Dim strItemSprache As String = itemSprache.Name.Substring(itemSprache.Name.Length - 2, 2)
            If strItemSprache.Contains(strLanguage) Then
                itemSprache.Checked = True
            Else
                itemSprache.Checked = False
            End If
        Next

        ' activate handler for miSprachen clicks
        For Each itemSprache As System.Windows.Forms.ToolStripMenuItem In Me.miSprachen.DropDownItems
            ' Handlers are attached once, after the checkmarks are set, so the initial sync does
            ' not switch language.
            AddHandler itemSprache.Click, AddressOf HandleLanguageClick
        Next

        CheckAblaufdatum()
        cbSubLanguage.DataSource = New BindingSource(CFRessourcenmanager.GetSubLanguageList(), Nothing)
        cbSubLanguage.DisplayMember = "Value"
        cbSubLanguage.ValueMember = "Key"
        ' Index 0 selects the first sub-language, so the list from GetSubLanguageList must not be
        ' empty.
        cbSubLanguage.SelectedIndex = 0

        CreateDeviceTree(False)
        SetInputMask("")
        ' An empty stored name skips the lookup, and any exception from locating a stale device is
        ' swallowed so startup continues.
        If m_strCurrentDevice.Length > 0 Then
            Try
                SetCurrentDeviceInTree(m_strCurrentDevice)
            Catch ex As Exception

            End Try
        End If

        ' These three pages get True only when the debug switch was on the command line.
        tabResult(tpHXDiagram) = m_bDebugMode
        tabResult(tpDebug) = m_bDebugMode
        tabResult(tpDebug2) = m_bDebugMode

    End Sub '-----------------------------------------------------------------------------------
    Private Sub ProjektdatenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miProjektDaten.Click
        Using oProjectDataDialog As New FProjectData()
            ' The dialog starts from the current data; only OK replaces it and marks the project
            ' dirty.
            oProjectDataDialog.SetProjectData(m_oFacProjectData)
            Dim eResult As DialogResult = oProjectDataDialog.ShowDialog()
            If eResult = System.Windows.Forms.DialogResult.OK Then
                m_oFacProjectData = oProjectDataDialog.GetProjectData()
                m_bDirtyFlag = True
            End If
        End Using
        ' Runs for every dialog result, so the shown data is refreshed even after Cancel.
        Me.FillProjectData()
    End Sub '-----------------------------------------------------------------------------------
    Private Sub miInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miInfo.Click
        Using info As New FAbout
            info.ShowDialog()
        End Using
    End Sub
    '-----------------------------------------------------------------------------------
    Public Sub CheckAblaufdatum()
        ' check AblaufDatum
        Dim DateNow As Date = Now()
        ' A negative result means the expiry date is already past. Otherwise the second test warns
        ' when expiry lies within the next 30 days: with expiry 10 days and 5 hours ahead, only
        ' the second test holds and span.Days gives 10, the whole days left.
        If DateTime.Compare(CCommon.DATE_EXPIRED, DateNow) < 0 Then
            ' software expired
            MessageBox.Show(CFRessourcenmanager.GetInstance().GetText("MsgAblaufdatumAbgelaufen", CFRessourcenmanager.EResourceTypes.ResText), CFRessourcenmanager.GetInstance().GetText("TitelAblaufdatum", CFRessourcenmanager.EResourceTypes.ResText))
            Application.Exit()
        ElseIf DateTime.Compare(CCommon.DATE_EXPIRED, DateNow.AddDays(30)) < 0 Then
            ' warning - software will expire in next 30 days
            Dim span As TimeSpan = CCommon.DATE_EXPIRED.Subtract(DateNow)
            Dim strMessage As String = String.Format(CFRessourcenmanager.GetInstance().GetText("MsgAblaufdatumWarnung", CFRessourcenmanager.EResourceTypes.ResText), span.Days)
            MessageBox.Show(strMessage, CFRessourcenmanager.GetInstance().GetText("TitelAblaufdatum", CFRessourcenmanager.EResourceTypes.ResText))
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Private Sub HandleLanguageClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim milanguage As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The clicked item's code comes from the same two-character Name suffix, checkmarks move
        ' to the matching item, and the code is handed to the resource manager as a string.
        Dim strLanguage As String = milanguage.Name.Substring(milanguage.Name.Length - 2, 2)
        For Each itemSprache As System.Windows.Forms.ToolStripMenuItem In Me.miSprachen.DropDownItems
            Dim strItemSprache As String = itemSprache.Name.Substring(itemSprache.Name.Length - 2, 2)
            If strItemSprache.Contains(strLanguage) Then
                itemSprache.Checked = True
            Else
                itemSprache.Checked = False
            End If
        Next
        CFRessourcenmanager.GetInstance().SetLanguage(strLanguage)

    End Sub '-----------------------------------------------------------------------------------
    ''' <summary>File name the caption shows, kept for a language switch.</summary>
    Private m_strCaptionFileName As String = ""

    Private Sub SetCaption(ByVal i_strFileName As String)
        ' Stored before the empty check, so an empty name also clears the stored file.
        m_strCaptionFileName = i_strFileName
        If i_strFileName.Length = 0 Then
            Me.Text = CFRessourcenmanager.GetInstance().GetText("TitelProgramm", CFRessourcenmanager.EResourceTypes.ResText)
        Else
            ' For example "a.xml" gives the program title followed by " - 'a.xml'".
            Me.Text = String.Format("{0} - '{1}'", CFRessourcenmanager.GetInstance().GetText("TitelProgramm", CFRessourcenmanager.EResourceTypes.ResText), i_strFileName)
        End If
    End Sub
    '-----------------------------------------------------------------------------------
End Class
'-----------------------------------------------------------------------------------
