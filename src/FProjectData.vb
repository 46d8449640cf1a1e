' Lets the user view and edit one project record made of a header block and three address blocks
' (Kunde, Planer, Bauherr). On Load, SetValues copies each field of the held CFProjectData into
' its text box. OK runs GetValue to copy the boxes back and then closes. Cancel closes without
' writing anything. A caller hands its data in with SetProjectData before the form loads and reads
' the result with GetProjectData after it closes.
Option Explicit On
Option Infer On
Option Strict On

Public Class FProjectData
    Inherits UForm

#Region "Konstanten und Variablen"

    ''' <summary>
    ''' The record that SetValues, GetValue and both accessors share; it is read when the form loads
    ''' and written only on OK.
    ''' </summary>
    Private m_oFacProjektData As CFProjectData

#End Region ' Konstanten und Variablen

#Region "Konstruktor / Destruktor"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' A fresh instance is created so that Load has something to read even if SetProjectData is
        ' never called.
        m_oFacProjektData = New CFProjectData()
    End Sub

#End Region ' Konstruktor / Destruktor

#Region "Öffentliche Properties"

    ''' <summary>
    ''' Returns the held record, which contains the user's edits only after OK has run GetValue.
    ''' </summary>
    Public Function GetProjectData() As CFProjectData
        Return m_oFacProjektData
    End Function

    ''' <summary>
    ''' Only takes effect on screen if called before the form loads, because SetValues runs once,
    ''' from the Load handler.
    ''' </summary>
    Public Sub SetProjectData(ByVal i_oFacProjectData As CFProjectData)
        m_oFacProjektData = i_oFacProjectData
    End Sub

#End Region ' Öffentliche Properties

#Region "Private Methoden"

    Private Sub FProjekt_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        CHelper.UpdateLanguage(Me)

        SetValues()
    End Sub

    ''' <summary>
    ''' Each assignment here has a twin in GetValue with source and target swapped. A field added to
    ''' one must be added to the other, or it will not show or will not be saved.
    ''' </summary>
    Private Sub SetValues()
        tbProjektname.Text = m_oFacProjektData.ProjektInfo.Name
        tbProjektnummer.Text = m_oFacProjektData.ProjektInfo.Nummer
        tbInformation.Text = m_oFacProjektData.ProjektInfo.Information
        tbDatum.Text = m_oFacProjektData.ProjektInfo.Datum

        tbAdresseAnsprechpartner.Text = m_oFacProjektData.Kunde.Ansprechpartner
        tbAdresseEmail.Text = m_oFacProjektData.Kunde.Email
        tbAdresseFax.Text = m_oFacProjektData.Kunde.Fax
        tbAdresseFirma.Text = m_oFacProjektData.Kunde.Firma
        tbAdresseLand.Text = m_oFacProjektData.Kunde.Land
        tbAdresseOrt.Text = m_oFacProjektData.Kunde.Ort
        tbAdressePLZ.Text = m_oFacProjektData.Kunde.PLZ
        tbAdresseStrasse.Text = m_oFacProjektData.Kunde.Strasse
        tbAdresseTelefon.Text = m_oFacProjektData.Kunde.Telefon

        tbPlanerAnsprechpartner.Text = m_oFacProjektData.Planer.Ansprechpartner
        tbPlanerEmail.Text = m_oFacProjektData.Planer.Email
        tbPlanerFax.Text = m_oFacProjektData.Planer.Fax
        tbPlanerFirma.Text = m_oFacProjektData.Planer.Firma
        tbPlanerLand.Text = m_oFacProjektData.Planer.Land
        tbPlanerOrt.Text = m_oFacProjektData.Planer.Ort
        tbPlanerPLZ.Text = m_oFacProjektData.Planer.PLZ
        tbPlanerStrasse.Text = m_oFacProjektData.Planer.Strasse
        tbPlanerTelefon.Text = m_oFacProjektData.Planer.Telefon

        tbBauherrAnsprechpartner.Text = m_oFacProjektData.Bauherr.Ansprechpartner
        tbBauherrEmail.Text = m_oFacProjektData.Bauherr.Email
        tbBauherrFax.Text = m_oFacProjektData.Bauherr.Fax
        tbBauherrFirma.Text = m_oFacProjektData.Bauherr.Firma
        tbBauherrLand.Text = m_oFacProjektData.Bauherr.Land
        tbBauherrOrt.Text = m_oFacProjektData.Bauherr.Ort
        tbBauherrPLZ.Text = m_oFacProjektData.Bauherr.PLZ
        tbBauherrStrasse.Text = m_oFacProjektData.Bauherr.Strasse
        tbBauherrTelefon.Text = m_oFacProjektData.Bauherr.Telefon
    End Sub

    Private Sub btnUebernehmen_Click(sender As Object, e As EventArgs) Handles bnOk.Click
        ' Values are copied out before Close, so the record already holds the edits when the
        ' caller reads it.
        GetValue()
        Me.Close()
    End Sub

    Private Sub GetValue()
        m_oFacProjektData.ProjektInfo.Name = tbProjektname.Text
        m_oFacProjektData.ProjektInfo.Nummer = tbProjektnummer.Text
        m_oFacProjektData.ProjektInfo.Information = tbInformation.Text
        m_oFacProjektData.ProjektInfo.Datum = tbDatum.Text

        m_oFacProjektData.Kunde.Ansprechpartner = tbAdresseAnsprechpartner.Text
        m_oFacProjektData.Kunde.Email = tbAdresseEmail.Text
        m_oFacProjektData.Kunde.Fax = tbAdresseFax.Text
        m_oFacProjektData.Kunde.Firma = tbAdresseFirma.Text
        m_oFacProjektData.Kunde.Land = tbAdresseLand.Text
        m_oFacProjektData.Kunde.Ort = tbAdresseOrt.Text
        m_oFacProjektData.Kunde.PLZ = tbAdressePLZ.Text
        m_oFacProjektData.Kunde.Strasse = tbAdresseStrasse.Text
        m_oFacProjektData.Kunde.Telefon = tbAdresseTelefon.Text

        m_oFacProjektData.Planer.Ansprechpartner = tbPlanerAnsprechpartner.Text
        m_oFacProjektData.Planer.Email = tbPlanerEmail.Text
        m_oFacProjektData.Planer.Fax = tbPlanerFax.Text
        m_oFacProjektData.Planer.Firma = tbPlanerFirma.Text
        m_oFacProjektData.Planer.Land = tbPlanerLand.Text
        m_oFacProjektData.Planer.Ort = tbPlanerOrt.Text
        m_oFacProjektData.Planer.PLZ = tbPlanerPLZ.Text
        m_oFacProjektData.Planer.Strasse = tbPlanerStrasse.Text
        m_oFacProjektData.Planer.Telefon = tbPlanerTelefon.Text

        m_oFacProjektData.Bauherr.Ansprechpartner = tbBauherrAnsprechpartner.Text
        m_oFacProjektData.Bauherr.Email = tbBauherrEmail.Text
        m_oFacProjektData.Bauherr.Fax = tbBauherrFax.Text
        m_oFacProjektData.Bauherr.Firma = tbBauherrFirma.Text
        m_oFacProjektData.Bauherr.Land = tbBauherrLand.Text
        m_oFacProjektData.Bauherr.Ort = tbBauherrOrt.Text
        m_oFacProjektData.Bauherr.PLZ = tbBauherrPLZ.Text
        m_oFacProjektData.Bauherr.Strasse = tbBauherrStrasse.Text
        m_oFacProjektData.Bauherr.Telefon = tbBauherrTelefon.Text
    End Sub

    Private Sub bnCancel_Click(sender As Object, e As EventArgs) Handles bnCancel.Click
        ' Closes without GetValue, so the record is left unchanged by any edits and by an earlier
        ' clear.
        Me.Close()
    End Sub

    Private Sub btnLoeschen_Click(sender As Object, e As EventArgs) Handles btnLoeschen.Click
        ' Starts at the form's top-level controls and lets ClearAllData descend from there.
        ClearAllData(Me.Controls)
    End Sub

    Private Sub ClearAllData(ByVal i_oItems As Windows.Forms.Control.ControlCollection)
        ' Only UTextbox controls are emptied, and other controls keep their content. The recursive
        ' call runs on every control, textbox or not, so it reaches boxes nested in containers. It
        ' stops at controls whose child collection is empty.
        For Each oItem As Windows.Forms.Control In i_oItems
            If TypeOf oItem Is UTextbox Then
                With CType(oItem, UTextbox)
                    .Text = ""
                End With
            End If

            ClearAllData(oItem.Controls)
        Next
    End Sub

#End Region ' Private Methoden

End Class
