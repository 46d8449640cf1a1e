''' <summary>
''' Shows a logo and a localized about text, then applies the current language to the form's
''' controls when the form loads. SetInfotext builds the text from resource strings plus the
''' application version and appends it to the rich text box. A link clicked in that text is passed
''' to IExplore.exe, and the close button closes the form.
''' </summary>
Public Class FAbout

#Region "Properties"

#End Region


#Region "Initialisation"

    Private Sub FAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetPicture()
        SetInfotext()

        CHelper.UpdateLanguage(Me)

    End Sub

#End Region


    Sub SetPicture()
        'Bild

        ptbInfo.Image = CFRessourcenmanager.GetInstance.Image("MilazoLogo")

    End Sub

    Sub SetInfotext()

        Dim strText As String

        'Infotext 
        strText = String.Format("{1}{0}{0}{2}{0}{0}{3}{0}{0}{4}{0}{0}{5}{0}{0}{6}{0}{0}{7}", _
            vbNewLine, _
            CFRessourcenmanager.GetInstance.GetText("MsgAboutTitel", CFRessourcenmanager.EResourceTypes.ResText), _
            String.Format(CFRessourcenmanager.GetInstance.GetText("MsgAboutVersion", CFRessourcenmanager.EResourceTypes.ResText), My.Application.Info.Version), _
            CFRessourcenmanager.GetInstance.GetText("MsgAboutTechAenderungen", CFRessourcenmanager.EResourceTypes.ResText), _
            CFRessourcenmanager.GetInstance.GetText("MsgAboutCopyright", CFRessourcenmanager.EResourceTypes.ResText), _
            CFRessourcenmanager.GetInstance.GetText("MsgAboutKontakt", CFRessourcenmanager.EResourceTypes.ResText), _
            CFRessourcenmanager.GetInstance.GetText("MsgAboutEmailundTelefon", CFRessourcenmanager.EResourceTypes.ResText), _
            CFRessourcenmanager.GetInstance.GetText("MsgAboutInternet", CFRessourcenmanager.EResourceTypes.ResText))

        ' The tab stops are set before AppendText so that the appended text uses these positions.
        rtbInfo.SelectionTabs = New Integer() {160, 340}

        ' VB string literals have no escape sequences, so a literal backslash-t in a resource text
        ' stays two characters until it is replaced with a real tab here.
        strText = strText.Replace("\t", vbTab) 'TabStop funktioniert grundsaetzlich nicht, also weglassen/ersetzen

        rtbInfo.AppendText(strText)


    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub bnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnClose.Click
        Me.Close()
    End Sub

    Private Sub rtbInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtbInfo.LinkClicked
        ' The clicked link text is handed to IExplore.exe as its command-line argument.
        Process.Start("IExplore.exe", e.LinkText)
    End Sub
End Class
