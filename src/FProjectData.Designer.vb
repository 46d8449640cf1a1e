<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FProjectData
    Inherits UForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FProjectData))
        Me.tblProjectData = New System.Windows.Forms.TableLayoutPanel()
        Me.grbBauherr = New Milazo.RenteRa.UGroupBox(Me.components)
        Me.tblBauherr = New System.Windows.Forms.TableLayoutPanel()
        Me.tbBauherrOrt = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblBauherrOrt = New Milazo.RenteRa.ULabel(Me.components)
        Me.lblBauherrFirma = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbBauherrFirma = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblBauherrAnsprechpartner = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbBauherrAnsprechpartner = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblBauherrStrasse = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbBauherrStrasse = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblBauherrPLZ = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbBauherrPLZ = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblBauherrLand = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbBauherrLand = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblBauherrEmail = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbBauherrEmail = New Milazo.RenteRa.UTextbox(Me.components)
        Me.tbBauherrFax = New Milazo.RenteRa.UTextbox(Me.components)
        Me.tbBauherrTelefon = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblBauherrFax = New Milazo.RenteRa.ULabel(Me.components)
        Me.lblBauherrTelefon = New Milazo.RenteRa.ULabel(Me.components)
        Me.grbPlaner = New Milazo.RenteRa.UGroupBox(Me.components)
        Me.tblPlaner = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPlanerOrt = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbPlanerOrt = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblPlanerFirma = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbPlanerFirma = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblPlanerAnsprechpartner = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbPlanerAnsprechpartner = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblPlanerStrasse = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbPlanerStrasse = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblPlanerPLZ = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbPlanerPLZ = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblPlanerEmail = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbPlanerEmail = New Milazo.RenteRa.UTextbox(Me.components)
        Me.tbPlanerFax = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblPlanerFax = New Milazo.RenteRa.ULabel(Me.components)
        Me.lblPlanerLand = New Milazo.RenteRa.ULabel(Me.components)
        Me.lblPlanerTelefon = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbPlanerLand = New Milazo.RenteRa.UTextbox(Me.components)
        Me.tbPlanerTelefon = New Milazo.RenteRa.UTextbox(Me.components)
        Me.grbAdresse = New Milazo.RenteRa.UGroupBox(Me.components)
        Me.tblAdresse = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAdresseOrt = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbAdresseOrt = New Milazo.RenteRa.UTextbox(Me.components)
        Me.tbAdresseEmail = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblAdresseEmail = New Milazo.RenteRa.ULabel(Me.components)
        Me.lblAdresseFirma = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbAdresseFirma = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblAdresseAnsprechpartner = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbAdresseAnsprechpartner = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblAdresseStrasse = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbAdresseStrasse = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblAdressePLZ = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbAdressePLZ = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblAdresseLand = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbAdresseLand = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblAdresseFax = New Milazo.RenteRa.ULabel(Me.components)
        Me.lblAdresseTelefon = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbAdresseFax = New Milazo.RenteRa.UTextbox(Me.components)
        Me.tbAdresseTelefon = New Milazo.RenteRa.UTextbox(Me.components)
        Me.grbProjekt = New Milazo.RenteRa.UGroupBox(Me.components)
        Me.tblProjekt = New System.Windows.Forms.TableLayoutPanel()
        Me.lblProjektname = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbProjektname = New Milazo.RenteRa.UTextbox(Me.components)
        Me.tbProjektnummer = New Milazo.RenteRa.UTextbox(Me.components)
        Me.lblProjektnummer = New Milazo.RenteRa.ULabel(Me.components)
        Me.lblDatum = New Milazo.RenteRa.ULabel(Me.components)
        Me.lblInformation = New Milazo.RenteRa.ULabel(Me.components)
        Me.tbInformation = New Milazo.RenteRa.UTextbox(Me.components)
        Me.tbDatum = New Milazo.RenteRa.UTextbox(Me.components)
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnLoeschen = New Milazo.RenteRa.UButton(Me.components)
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.bnOk = New Milazo.RenteRa.UButton(Me.components)
        Me.bnCancel = New Milazo.RenteRa.UButton(Me.components)
        Me.tblProjectData.SuspendLayout()
        Me.grbBauherr.SuspendLayout()
        Me.tblBauherr.SuspendLayout()
        Me.grbPlaner.SuspendLayout()
        Me.tblPlaner.SuspendLayout()
        Me.grbAdresse.SuspendLayout()
        Me.tblAdresse.SuspendLayout()
        Me.grbProjekt.SuspendLayout()
        Me.tblProjekt.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblProjectData
        '
        Me.tblProjectData.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.tblProjectData, "tblProjectData")
        Me.tblProjectData.Controls.Add(Me.grbBauherr, 0, 1)
        Me.tblProjectData.Controls.Add(Me.grbPlaner, 1, 1)
        Me.tblProjectData.Controls.Add(Me.grbAdresse, 1, 0)
        Me.tblProjectData.Controls.Add(Me.grbProjekt, 0, 0)
        Me.tblProjectData.Controls.Add(Me.FlowLayoutPanel2, 0, 2)
        Me.tblProjectData.Controls.Add(Me.FlowLayoutPanel1, 1, 2)
        Me.tblProjectData.Name = "tblProjectData"
        '
        'grbBauherr
        '
        Me.grbBauherr.BackColor = System.Drawing.SystemColors.Control
        Me.grbBauherr.Controls.Add(Me.tblBauherr)
        resources.ApplyResources(Me.grbBauherr, "grbBauherr")
        Me.grbBauherr.Name = "grbBauherr"
        Me.grbBauherr.TabStop = False
        Me.grbBauherr.TextDef = "Bauherr"
        Me.grbBauherr.TextId = "GrbBauherr"
        '
        'tblBauherr
        '
        resources.ApplyResources(Me.tblBauherr, "tblBauherr")
        Me.tblBauherr.Controls.Add(Me.tbBauherrOrt, 2, 4)
        Me.tblBauherr.Controls.Add(Me.lblBauherrOrt, 0, 4)
        Me.tblBauherr.Controls.Add(Me.lblBauherrFirma, 0, 0)
        Me.tblBauherr.Controls.Add(Me.tbBauherrFirma, 2, 0)
        Me.tblBauherr.Controls.Add(Me.lblBauherrAnsprechpartner, 0, 1)
        Me.tblBauherr.Controls.Add(Me.tbBauherrAnsprechpartner, 2, 1)
        Me.tblBauherr.Controls.Add(Me.lblBauherrStrasse, 0, 2)
        Me.tblBauherr.Controls.Add(Me.tbBauherrStrasse, 2, 2)
        Me.tblBauherr.Controls.Add(Me.lblBauherrPLZ, 0, 3)
        Me.tblBauherr.Controls.Add(Me.tbBauherrPLZ, 2, 3)
        Me.tblBauherr.Controls.Add(Me.lblBauherrLand, 0, 5)
        Me.tblBauherr.Controls.Add(Me.tbBauherrLand, 2, 5)
        Me.tblBauherr.Controls.Add(Me.lblBauherrEmail, 0, 8)
        Me.tblBauherr.Controls.Add(Me.tbBauherrEmail, 2, 8)
        Me.tblBauherr.Controls.Add(Me.tbBauherrFax, 2, 7)
        Me.tblBauherr.Controls.Add(Me.tbBauherrTelefon, 2, 6)
        Me.tblBauherr.Controls.Add(Me.lblBauherrFax, 0, 7)
        Me.tblBauherr.Controls.Add(Me.lblBauherrTelefon, 0, 6)
        Me.tblBauherr.Name = "tblBauherr"
        '
        'tbBauherrOrt
        '
        resources.ApplyResources(Me.tbBauherrOrt, "tbBauherrOrt")
        Me.tbBauherrOrt.Name = "tbBauherrOrt"
        Me.tbBauherrOrt.TextDef = ""
        Me.tbBauherrOrt.TextId = ""
        '
        'lblBauherrOrt
        '
        resources.ApplyResources(Me.lblBauherrOrt, "lblBauherrOrt")
        Me.lblBauherrOrt.Name = "lblBauherrOrt"
        Me.lblBauherrOrt.TextDef = "Ort:"
        Me.lblBauherrOrt.TextId = "LblOrt"
        '
        'lblBauherrFirma
        '
        resources.ApplyResources(Me.lblBauherrFirma, "lblBauherrFirma")
        Me.lblBauherrFirma.Name = "lblBauherrFirma"
        Me.lblBauherrFirma.TextDef = "Firma:"
        Me.lblBauherrFirma.TextId = "LblFirma"
        '
        'tbBauherrFirma
        '
        resources.ApplyResources(Me.tbBauherrFirma, "tbBauherrFirma")
        Me.tbBauherrFirma.Name = "tbBauherrFirma"
        Me.tbBauherrFirma.TextDef = ""
        Me.tbBauherrFirma.TextId = ""
        '
        'lblBauherrAnsprechpartner
        '
        resources.ApplyResources(Me.lblBauherrAnsprechpartner, "lblBauherrAnsprechpartner")
        Me.lblBauherrAnsprechpartner.Name = "lblBauherrAnsprechpartner"
        Me.lblBauherrAnsprechpartner.TextDef = "Ansprechpartner:"
        Me.lblBauherrAnsprechpartner.TextId = "LblAnsprechpartner"
        '
        'tbBauherrAnsprechpartner
        '
        resources.ApplyResources(Me.tbBauherrAnsprechpartner, "tbBauherrAnsprechpartner")
        Me.tbBauherrAnsprechpartner.Name = "tbBauherrAnsprechpartner"
        Me.tbBauherrAnsprechpartner.TextDef = ""
        Me.tbBauherrAnsprechpartner.TextId = ""
        '
        'lblBauherrStrasse
        '
        resources.ApplyResources(Me.lblBauherrStrasse, "lblBauherrStrasse")
        Me.lblBauherrStrasse.Name = "lblBauherrStrasse"
        Me.lblBauherrStrasse.TextDef = "Strasse:"
        Me.lblBauherrStrasse.TextId = "LblStrasse"
        '
        'tbBauherrStrasse
        '
        resources.ApplyResources(Me.tbBauherrStrasse, "tbBauherrStrasse")
        Me.tbBauherrStrasse.Name = "tbBauherrStrasse"
        Me.tbBauherrStrasse.TextDef = ""
        Me.tbBauherrStrasse.TextId = ""
        '
        'lblBauherrPLZ
        '
        resources.ApplyResources(Me.lblBauherrPLZ, "lblBauherrPLZ")
        Me.lblBauherrPLZ.Name = "lblBauherrPLZ"
        Me.lblBauherrPLZ.TextDef = "PLZ:"
        Me.lblBauherrPLZ.TextId = "LblPLZ"
        '
        'tbBauherrPLZ
        '
        resources.ApplyResources(Me.tbBauherrPLZ, "tbBauherrPLZ")
        Me.tbBauherrPLZ.Name = "tbBauherrPLZ"
        Me.tbBauherrPLZ.TextDef = ""
        Me.tbBauherrPLZ.TextId = ""
        '
        'lblBauherrLand
        '
        resources.ApplyResources(Me.lblBauherrLand, "lblBauherrLand")
        Me.lblBauherrLand.Name = "lblBauherrLand"
        Me.lblBauherrLand.TextDef = "Land:"
        Me.lblBauherrLand.TextId = "LblLand"
        '
        'tbBauherrLand
        '
        resources.ApplyResources(Me.tbBauherrLand, "tbBauherrLand")
        Me.tbBauherrLand.Name = "tbBauherrLand"
        Me.tbBauherrLand.TextDef = ""
        Me.tbBauherrLand.TextId = ""
        '
        'lblBauherrEmail
        '
        resources.ApplyResources(Me.lblBauherrEmail, "lblBauherrEmail")
        Me.lblBauherrEmail.Name = "lblBauherrEmail"
        Me.lblBauherrEmail.TextDef = "EMail"
        Me.lblBauherrEmail.TextId = "LblEMail"
        '
        'tbBauherrEmail
        '
        resources.ApplyResources(Me.tbBauherrEmail, "tbBauherrEmail")
        Me.tbBauherrEmail.Name = "tbBauherrEmail"
        Me.tbBauherrEmail.TextDef = ""
        Me.tbBauherrEmail.TextId = ""
        '
        'tbBauherrFax
        '
        resources.ApplyResources(Me.tbBauherrFax, "tbBauherrFax")
        Me.tbBauherrFax.Name = "tbBauherrFax"
        Me.tbBauherrFax.TextDef = ""
        Me.tbBauherrFax.TextId = ""
        '
        'tbBauherrTelefon
        '
        resources.ApplyResources(Me.tbBauherrTelefon, "tbBauherrTelefon")
        Me.tbBauherrTelefon.Name = "tbBauherrTelefon"
        Me.tbBauherrTelefon.TextDef = ""
        Me.tbBauherrTelefon.TextId = ""
        '
        'lblBauherrFax
        '
        resources.ApplyResources(Me.lblBauherrFax, "lblBauherrFax")
        Me.lblBauherrFax.Name = "lblBauherrFax"
        Me.lblBauherrFax.TextDef = "Fax:"
        Me.lblBauherrFax.TextId = "LblFax"
        '
        'lblBauherrTelefon
        '
        resources.ApplyResources(Me.lblBauherrTelefon, "lblBauherrTelefon")
        Me.lblBauherrTelefon.Name = "lblBauherrTelefon"
        Me.lblBauherrTelefon.TextDef = "Telefon:"
        Me.lblBauherrTelefon.TextId = "LblTelefon"
        '
        'grbPlaner
        '
        Me.grbPlaner.BackColor = System.Drawing.SystemColors.Control
        Me.grbPlaner.Controls.Add(Me.tblPlaner)
        resources.ApplyResources(Me.grbPlaner, "grbPlaner")
        Me.grbPlaner.Name = "grbPlaner"
        Me.grbPlaner.TabStop = False
        Me.grbPlaner.TextDef = "Planer"
        Me.grbPlaner.TextId = "GrbPlaner"
        '
        'tblPlaner
        '
        Me.tblPlaner.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.tblPlaner, "tblPlaner")
        Me.tblPlaner.Controls.Add(Me.lblPlanerOrt, 0, 4)
        Me.tblPlaner.Controls.Add(Me.tbPlanerOrt, 2, 4)
        Me.tblPlaner.Controls.Add(Me.lblPlanerFirma, 0, 0)
        Me.tblPlaner.Controls.Add(Me.tbPlanerFirma, 2, 0)
        Me.tblPlaner.Controls.Add(Me.lblPlanerAnsprechpartner, 0, 1)
        Me.tblPlaner.Controls.Add(Me.tbPlanerAnsprechpartner, 2, 1)
        Me.tblPlaner.Controls.Add(Me.lblPlanerStrasse, 0, 2)
        Me.tblPlaner.Controls.Add(Me.tbPlanerStrasse, 2, 2)
        Me.tblPlaner.Controls.Add(Me.lblPlanerPLZ, 0, 3)
        Me.tblPlaner.Controls.Add(Me.tbPlanerPLZ, 2, 3)
        Me.tblPlaner.Controls.Add(Me.lblPlanerEmail, 0, 8)
        Me.tblPlaner.Controls.Add(Me.tbPlanerEmail, 2, 8)
        Me.tblPlaner.Controls.Add(Me.tbPlanerFax, 2, 7)
        Me.tblPlaner.Controls.Add(Me.lblPlanerFax, 0, 7)
        Me.tblPlaner.Controls.Add(Me.lblPlanerLand, 0, 5)
        Me.tblPlaner.Controls.Add(Me.lblPlanerTelefon, 0, 6)
        Me.tblPlaner.Controls.Add(Me.tbPlanerLand, 2, 5)
        Me.tblPlaner.Controls.Add(Me.tbPlanerTelefon, 2, 6)
        Me.tblPlaner.Name = "tblPlaner"
        '
        'lblPlanerOrt
        '
        resources.ApplyResources(Me.lblPlanerOrt, "lblPlanerOrt")
        Me.lblPlanerOrt.Name = "lblPlanerOrt"
        Me.lblPlanerOrt.TextDef = "Ort:"
        Me.lblPlanerOrt.TextId = "LblOrt"
        '
        'tbPlanerOrt
        '
        resources.ApplyResources(Me.tbPlanerOrt, "tbPlanerOrt")
        Me.tbPlanerOrt.Name = "tbPlanerOrt"
        Me.tbPlanerOrt.TextDef = ""
        Me.tbPlanerOrt.TextId = ""
        '
        'lblPlanerFirma
        '
        resources.ApplyResources(Me.lblPlanerFirma, "lblPlanerFirma")
        Me.lblPlanerFirma.Name = "lblPlanerFirma"
        Me.lblPlanerFirma.TextDef = "Firma:"
        Me.lblPlanerFirma.TextId = "LblFirma"
        '
        'tbPlanerFirma
        '
        resources.ApplyResources(Me.tbPlanerFirma, "tbPlanerFirma")
        Me.tbPlanerFirma.Name = "tbPlanerFirma"
        Me.tbPlanerFirma.TextDef = ""
        Me.tbPlanerFirma.TextId = ""
        '
        'lblPlanerAnsprechpartner
        '
        resources.ApplyResources(Me.lblPlanerAnsprechpartner, "lblPlanerAnsprechpartner")
        Me.lblPlanerAnsprechpartner.Name = "lblPlanerAnsprechpartner"
        Me.lblPlanerAnsprechpartner.TextDef = "Ansprechpartner:"
        Me.lblPlanerAnsprechpartner.TextId = "LblAnsprechpartner"
        '
        'tbPlanerAnsprechpartner
        '
        resources.ApplyResources(Me.tbPlanerAnsprechpartner, "tbPlanerAnsprechpartner")
        Me.tbPlanerAnsprechpartner.Name = "tbPlanerAnsprechpartner"
        Me.tbPlanerAnsprechpartner.TextDef = ""
        Me.tbPlanerAnsprechpartner.TextId = ""
        '
        'lblPlanerStrasse
        '
        resources.ApplyResources(Me.lblPlanerStrasse, "lblPlanerStrasse")
        Me.lblPlanerStrasse.Name = "lblPlanerStrasse"
        Me.lblPlanerStrasse.TextDef = "Strasse:"
        Me.lblPlanerStrasse.TextId = "LblStrasse"
        '
        'tbPlanerStrasse
        '
        resources.ApplyResources(Me.tbPlanerStrasse, "tbPlanerStrasse")
        Me.tbPlanerStrasse.Name = "tbPlanerStrasse"
        Me.tbPlanerStrasse.TextDef = ""
        Me.tbPlanerStrasse.TextId = ""
        '
        'lblPlanerPLZ
        '
        resources.ApplyResources(Me.lblPlanerPLZ, "lblPlanerPLZ")
        Me.lblPlanerPLZ.Name = "lblPlanerPLZ"
        Me.lblPlanerPLZ.TextDef = "PLZ:"
        Me.lblPlanerPLZ.TextId = "LblPLZ"
        '
        'tbPlanerPLZ
        '
        resources.ApplyResources(Me.tbPlanerPLZ, "tbPlanerPLZ")
        Me.tbPlanerPLZ.Name = "tbPlanerPLZ"
        Me.tbPlanerPLZ.TextDef = ""
        Me.tbPlanerPLZ.TextId = ""
        '
        'lblPlanerEmail
        '
        resources.ApplyResources(Me.lblPlanerEmail, "lblPlanerEmail")
        Me.lblPlanerEmail.Name = "lblPlanerEmail"
        Me.lblPlanerEmail.TextDef = "E-Mail:"
        Me.lblPlanerEmail.TextId = "LblEMail"
        '
        'tbPlanerEmail
        '
        resources.ApplyResources(Me.tbPlanerEmail, "tbPlanerEmail")
        Me.tbPlanerEmail.Name = "tbPlanerEmail"
        Me.tbPlanerEmail.TextDef = ""
        Me.tbPlanerEmail.TextId = ""
        '
        'tbPlanerFax
        '
        resources.ApplyResources(Me.tbPlanerFax, "tbPlanerFax")
        Me.tbPlanerFax.Name = "tbPlanerFax"
        Me.tbPlanerFax.TextDef = ""
        Me.tbPlanerFax.TextId = ""
        '
        'lblPlanerFax
        '
        resources.ApplyResources(Me.lblPlanerFax, "lblPlanerFax")
        Me.lblPlanerFax.Name = "lblPlanerFax"
        Me.lblPlanerFax.TextDef = "Fax:"
        Me.lblPlanerFax.TextId = "LblFax"
        '
        'lblPlanerLand
        '
        resources.ApplyResources(Me.lblPlanerLand, "lblPlanerLand")
        Me.lblPlanerLand.Name = "lblPlanerLand"
        Me.lblPlanerLand.TextDef = "Land:"
        Me.lblPlanerLand.TextId = "LblLand"
        '
        'lblPlanerTelefon
        '
        resources.ApplyResources(Me.lblPlanerTelefon, "lblPlanerTelefon")
        Me.lblPlanerTelefon.Name = "lblPlanerTelefon"
        Me.lblPlanerTelefon.TextDef = "Telefon:"
        Me.lblPlanerTelefon.TextId = "LblTelefon"
        '
        'tbPlanerLand
        '
        resources.ApplyResources(Me.tbPlanerLand, "tbPlanerLand")
        Me.tbPlanerLand.Name = "tbPlanerLand"
        Me.tbPlanerLand.TextDef = ""
        Me.tbPlanerLand.TextId = ""
        '
        'tbPlanerTelefon
        '
        resources.ApplyResources(Me.tbPlanerTelefon, "tbPlanerTelefon")
        Me.tbPlanerTelefon.Name = "tbPlanerTelefon"
        Me.tbPlanerTelefon.TextDef = ""
        Me.tbPlanerTelefon.TextId = ""
        '
        'grbAdresse
        '
        Me.grbAdresse.BackColor = System.Drawing.SystemColors.Control
        Me.grbAdresse.Controls.Add(Me.tblAdresse)
        resources.ApplyResources(Me.grbAdresse, "grbAdresse")
        Me.grbAdresse.Name = "grbAdresse"
        Me.grbAdresse.TabStop = False
        Me.grbAdresse.TextDef = "Adresse:"
        Me.grbAdresse.TextId = "GrbAdresse"
        '
        'tblAdresse
        '
        resources.ApplyResources(Me.tblAdresse, "tblAdresse")
        Me.tblAdresse.Controls.Add(Me.lblAdresseOrt, 0, 4)
        Me.tblAdresse.Controls.Add(Me.tbAdresseOrt, 2, 4)
        Me.tblAdresse.Controls.Add(Me.tbAdresseEmail, 2, 8)
        Me.tblAdresse.Controls.Add(Me.lblAdresseEmail, 0, 8)
        Me.tblAdresse.Controls.Add(Me.lblAdresseFirma, 0, 0)
        Me.tblAdresse.Controls.Add(Me.tbAdresseFirma, 2, 0)
        Me.tblAdresse.Controls.Add(Me.lblAdresseAnsprechpartner, 0, 1)
        Me.tblAdresse.Controls.Add(Me.tbAdresseAnsprechpartner, 2, 1)
        Me.tblAdresse.Controls.Add(Me.lblAdresseStrasse, 0, 2)
        Me.tblAdresse.Controls.Add(Me.tbAdresseStrasse, 2, 2)
        Me.tblAdresse.Controls.Add(Me.lblAdressePLZ, 0, 3)
        Me.tblAdresse.Controls.Add(Me.tbAdressePLZ, 2, 3)
        Me.tblAdresse.Controls.Add(Me.lblAdresseLand, 0, 5)
        Me.tblAdresse.Controls.Add(Me.tbAdresseLand, 2, 5)
        Me.tblAdresse.Controls.Add(Me.lblAdresseFax, 0, 7)
        Me.tblAdresse.Controls.Add(Me.lblAdresseTelefon, 0, 6)
        Me.tblAdresse.Controls.Add(Me.tbAdresseFax, 2, 7)
        Me.tblAdresse.Controls.Add(Me.tbAdresseTelefon, 2, 6)
        Me.tblAdresse.Name = "tblAdresse"
        '
        'lblAdresseOrt
        '
        resources.ApplyResources(Me.lblAdresseOrt, "lblAdresseOrt")
        Me.lblAdresseOrt.Name = "lblAdresseOrt"
        Me.lblAdresseOrt.TextDef = "Ort:"
        Me.lblAdresseOrt.TextId = "LblOrt"
        '
        'tbAdresseOrt
        '
        resources.ApplyResources(Me.tbAdresseOrt, "tbAdresseOrt")
        Me.tbAdresseOrt.Name = "tbAdresseOrt"
        Me.tbAdresseOrt.TextDef = ""
        Me.tbAdresseOrt.TextId = ""
        '
        'tbAdresseEmail
        '
        resources.ApplyResources(Me.tbAdresseEmail, "tbAdresseEmail")
        Me.tbAdresseEmail.Name = "tbAdresseEmail"
        Me.tbAdresseEmail.TextDef = ""
        Me.tbAdresseEmail.TextId = ""
        '
        'lblAdresseEmail
        '
        resources.ApplyResources(Me.lblAdresseEmail, "lblAdresseEmail")
        Me.lblAdresseEmail.Name = "lblAdresseEmail"
        Me.lblAdresseEmail.TextDef = "E-Mail:"
        Me.lblAdresseEmail.TextId = "LblEMail"
        '
        'lblAdresseFirma
        '
        resources.ApplyResources(Me.lblAdresseFirma, "lblAdresseFirma")
        Me.lblAdresseFirma.Name = "lblAdresseFirma"
        Me.lblAdresseFirma.TextDef = "Firma:"
        Me.lblAdresseFirma.TextId = "LblFirma"
        '
        'tbAdresseFirma
        '
        resources.ApplyResources(Me.tbAdresseFirma, "tbAdresseFirma")
        Me.tbAdresseFirma.Name = "tbAdresseFirma"
        Me.tbAdresseFirma.TextDef = ""
        Me.tbAdresseFirma.TextId = ""
        '
        'lblAdresseAnsprechpartner
        '
        resources.ApplyResources(Me.lblAdresseAnsprechpartner, "lblAdresseAnsprechpartner")
        Me.lblAdresseAnsprechpartner.Name = "lblAdresseAnsprechpartner"
        Me.lblAdresseAnsprechpartner.TextDef = "Ansprechpartner:"
        Me.lblAdresseAnsprechpartner.TextId = "LblAnsprechpartner"
        '
        'tbAdresseAnsprechpartner
        '
        resources.ApplyResources(Me.tbAdresseAnsprechpartner, "tbAdresseAnsprechpartner")
        Me.tbAdresseAnsprechpartner.Name = "tbAdresseAnsprechpartner"
        Me.tbAdresseAnsprechpartner.TextDef = ""
        Me.tbAdresseAnsprechpartner.TextId = ""
        '
        'lblAdresseStrasse
        '
        resources.ApplyResources(Me.lblAdresseStrasse, "lblAdresseStrasse")
        Me.lblAdresseStrasse.Name = "lblAdresseStrasse"
        Me.lblAdresseStrasse.TextDef = "Strasse:"
        Me.lblAdresseStrasse.TextId = "LblStrasse"
        '
        'tbAdresseStrasse
        '
        resources.ApplyResources(Me.tbAdresseStrasse, "tbAdresseStrasse")
        Me.tbAdresseStrasse.Name = "tbAdresseStrasse"
        Me.tbAdresseStrasse.TextDef = ""
        Me.tbAdresseStrasse.TextId = ""
        '
        'lblAdressePLZ
        '
        resources.ApplyResources(Me.lblAdressePLZ, "lblAdressePLZ")
        Me.lblAdressePLZ.Name = "lblAdressePLZ"
        Me.lblAdressePLZ.TextDef = "PLZ:"
        Me.lblAdressePLZ.TextId = "LblPLZ"
        '
        'tbAdressePLZ
        '
        resources.ApplyResources(Me.tbAdressePLZ, "tbAdressePLZ")
        Me.tbAdressePLZ.Name = "tbAdressePLZ"
        Me.tbAdressePLZ.TextDef = ""
        Me.tbAdressePLZ.TextId = ""
        '
        'lblAdresseLand
        '
        resources.ApplyResources(Me.lblAdresseLand, "lblAdresseLand")
        Me.lblAdresseLand.Name = "lblAdresseLand"
        Me.lblAdresseLand.TextDef = "Land:"
        Me.lblAdresseLand.TextId = "LblLand"
        '
        'tbAdresseLand
        '
        resources.ApplyResources(Me.tbAdresseLand, "tbAdresseLand")
        Me.tbAdresseLand.Name = "tbAdresseLand"
        Me.tbAdresseLand.TextDef = ""
        Me.tbAdresseLand.TextId = ""
        '
        'lblAdresseFax
        '
        resources.ApplyResources(Me.lblAdresseFax, "lblAdresseFax")
        Me.lblAdresseFax.Name = "lblAdresseFax"
        Me.lblAdresseFax.TextDef = "Fax:"
        Me.lblAdresseFax.TextId = "LblFax"
        '
        'lblAdresseTelefon
        '
        resources.ApplyResources(Me.lblAdresseTelefon, "lblAdresseTelefon")
        Me.lblAdresseTelefon.Name = "lblAdresseTelefon"
        Me.lblAdresseTelefon.TextDef = "Telefon:"
        Me.lblAdresseTelefon.TextId = "LblTelefon"
        '
        'tbAdresseFax
        '
        resources.ApplyResources(Me.tbAdresseFax, "tbAdresseFax")
        Me.tbAdresseFax.Name = "tbAdresseFax"
        Me.tbAdresseFax.TextDef = ""
        Me.tbAdresseFax.TextId = ""
        '
        'tbAdresseTelefon
        '
        resources.ApplyResources(Me.tbAdresseTelefon, "tbAdresseTelefon")
        Me.tbAdresseTelefon.Name = "tbAdresseTelefon"
        Me.tbAdresseTelefon.TextDef = ""
        Me.tbAdresseTelefon.TextId = ""
        '
        'grbProjekt
        '
        Me.grbProjekt.BackColor = System.Drawing.SystemColors.Control
        Me.grbProjekt.Controls.Add(Me.tblProjekt)
        resources.ApplyResources(Me.grbProjekt, "grbProjekt")
        Me.grbProjekt.Name = "grbProjekt"
        Me.grbProjekt.TabStop = False
        Me.grbProjekt.TextDef = "Projekt"
        Me.grbProjekt.TextId = "GrbProjekt"
        '
        'tblProjekt
        '
        resources.ApplyResources(Me.tblProjekt, "tblProjekt")
        Me.tblProjekt.Controls.Add(Me.lblProjektname, 0, 0)
        Me.tblProjekt.Controls.Add(Me.tbProjektname, 2, 0)
        Me.tblProjekt.Controls.Add(Me.tbProjektnummer, 2, 1)
        Me.tblProjekt.Controls.Add(Me.lblProjektnummer, 0, 1)
        Me.tblProjekt.Controls.Add(Me.lblDatum, 0, 2)
        Me.tblProjekt.Controls.Add(Me.lblInformation, 0, 3)
        Me.tblProjekt.Controls.Add(Me.tbInformation, 2, 3)
        Me.tblProjekt.Controls.Add(Me.tbDatum, 2, 2)
        Me.tblProjekt.Name = "tblProjekt"
        '
        'lblProjektname
        '
        resources.ApplyResources(Me.lblProjektname, "lblProjektname")
        Me.lblProjektname.Name = "lblProjektname"
        Me.lblProjektname.TextDef = "Projektname:"
        Me.lblProjektname.TextId = "LblProjektname"
        '
        'tbProjektname
        '
        resources.ApplyResources(Me.tbProjektname, "tbProjektname")
        Me.tbProjektname.Name = "tbProjektname"
        Me.tbProjektname.TextDef = ""
        Me.tbProjektname.TextId = ""
        '
        'tbProjektnummer
        '
        resources.ApplyResources(Me.tbProjektnummer, "tbProjektnummer")
        Me.tbProjektnummer.Name = "tbProjektnummer"
        Me.tbProjektnummer.TextDef = ""
        Me.tbProjektnummer.TextId = ""
        '
        'lblProjektnummer
        '
        resources.ApplyResources(Me.lblProjektnummer, "lblProjektnummer")
        Me.lblProjektnummer.Name = "lblProjektnummer"
        Me.lblProjektnummer.TextDef = "Projektnummer:"
        Me.lblProjektnummer.TextId = "LblProjektnummer"
        '
        'lblDatum
        '
        resources.ApplyResources(Me.lblDatum, "lblDatum")
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.TextDef = "Datum:"
        Me.lblDatum.TextId = "LblDatum"
        '
        'lblInformation
        '
        resources.ApplyResources(Me.lblInformation, "lblInformation")
        Me.lblInformation.Name = "lblInformation"
        Me.lblInformation.TextDef = "Informationen:"
        Me.lblInformation.TextId = "LblInformation"
        '
        'tbInformation
        '
        resources.ApplyResources(Me.tbInformation, "tbInformation")
        Me.tbInformation.Name = "tbInformation"
        Me.tbInformation.TextDef = ""
        Me.tbInformation.TextId = ""
        '
        'tbDatum
        '
        resources.ApplyResources(Me.tbDatum, "tbDatum")
        Me.tbDatum.Name = "tbDatum"
        Me.tbDatum.TextDef = ""
        Me.tbDatum.TextId = ""
        '
        'FlowLayoutPanel2
        '
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Controls.Add(Me.btnLoeschen)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        '
        'btnLoeschen
        '
        resources.ApplyResources(Me.btnLoeschen, "btnLoeschen")
        Me.btnLoeschen.Name = "btnLoeschen"
        Me.btnLoeschen.TextDef = "Zurücksetzen"
        Me.btnLoeschen.TextId = "BnReset"
        Me.btnLoeschen.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.Controls.Add(Me.bnOk)
        Me.FlowLayoutPanel1.Controls.Add(Me.bnCancel)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'bnOk
        '
        Me.bnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.bnOk, "bnOk")
        Me.bnOk.Name = "bnOk"
        Me.bnOk.TextDef = "OK"
        Me.bnOk.TextId = "BnOK"
        Me.bnOk.UseVisualStyleBackColor = True
        '
        'bnCancel
        '
        Me.bnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.bnCancel, "bnCancel")
        Me.bnCancel.Name = "bnCancel"
        Me.bnCancel.TextDef = "Abbrechen"
        Me.bnCancel.TextId = "BnAbbrechen"
        Me.bnCancel.UseVisualStyleBackColor = True
        '
        'FProjectData
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblProjectData)
        Me.Name = "FProjectData"
        Me.TextDef = "Projektdaten"
        Me.TextId = "FrmProjectData"
        Me.tblProjectData.ResumeLayout(False)
        Me.tblProjectData.PerformLayout()
        Me.grbBauherr.ResumeLayout(False)
        Me.tblBauherr.ResumeLayout(False)
        Me.tblBauherr.PerformLayout()
        Me.grbPlaner.ResumeLayout(False)
        Me.tblPlaner.ResumeLayout(False)
        Me.tblPlaner.PerformLayout()
        Me.grbAdresse.ResumeLayout(False)
        Me.tblAdresse.ResumeLayout(False)
        Me.tblAdresse.PerformLayout()
        Me.grbProjekt.ResumeLayout(False)
        Me.tblProjekt.ResumeLayout(False)
        Me.tblProjekt.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProjektname As Milazo.RenteRa.ULabel
    Friend WithEvents lblInformation As Milazo.RenteRa.ULabel
    Friend WithEvents lblDatum As Milazo.RenteRa.ULabel
    Friend WithEvents lblProjektnummer As Milazo.RenteRa.ULabel
    Friend WithEvents lblAdresseFirma As Milazo.RenteRa.ULabel
    Friend WithEvents lblAdressePLZ As Milazo.RenteRa.ULabel
    Friend WithEvents lblAdresseStrasse As Milazo.RenteRa.ULabel
    Friend WithEvents lblAdresseAnsprechpartner As Milazo.RenteRa.ULabel
    Friend WithEvents lblAdresseEmail As Milazo.RenteRa.ULabel
    Friend WithEvents lblAdresseFax As Milazo.RenteRa.ULabel
    Friend WithEvents lblAdresseTelefon As Milazo.RenteRa.ULabel
    Friend WithEvents lblAdresseLand As Milazo.RenteRa.ULabel
    Friend WithEvents lblAdresseOrt As Milazo.RenteRa.ULabel
    Friend WithEvents lblPlanerEmail As Milazo.RenteRa.ULabel
    Friend WithEvents lblPlanerFax As Milazo.RenteRa.ULabel
    Friend WithEvents lblPlanerTelefon As Milazo.RenteRa.ULabel
    Friend WithEvents lblPlanerLand As Milazo.RenteRa.ULabel
    Friend WithEvents lblPlanerOrt As Milazo.RenteRa.ULabel
    Friend WithEvents lblPlanerFirma As Milazo.RenteRa.ULabel
    Friend WithEvents lblPlanerPLZ As Milazo.RenteRa.ULabel
    Friend WithEvents lblPlanerStrasse As Milazo.RenteRa.ULabel
    Friend WithEvents lblPlanerAnsprechpartner As Milazo.RenteRa.ULabel
    Friend WithEvents lblBauherrEmail As Milazo.RenteRa.ULabel
    Friend WithEvents lblBauherrFax As Milazo.RenteRa.ULabel
    Friend WithEvents lblBauherrTelefon As Milazo.RenteRa.ULabel
    Friend WithEvents lblBauherrLand As Milazo.RenteRa.ULabel
    Friend WithEvents lblBauherrOrt As Milazo.RenteRa.ULabel
    Friend WithEvents lblBauherrFirma As Milazo.RenteRa.ULabel
    Friend WithEvents lblBauherrPLZ As Milazo.RenteRa.ULabel
    Friend WithEvents lblBauherrStrasse As Milazo.RenteRa.ULabel
    Friend WithEvents lblBauherrAnsprechpartner As Milazo.RenteRa.ULabel
    Friend WithEvents bnOk As Milazo.RenteRa.UButton
    Friend WithEvents btnLoeschen As Milazo.RenteRa.UButton
    Friend WithEvents grbProjekt As Milazo.RenteRa.UGroupBox
    Friend WithEvents tbProjektname As Milazo.RenteRa.UTextbox
    Friend WithEvents tbInformation As Milazo.RenteRa.UTextbox
    Friend WithEvents tbDatum As Milazo.RenteRa.UTextbox
    Friend WithEvents tbProjektnummer As Milazo.RenteRa.UTextbox
    Friend WithEvents grbAdresse As Milazo.RenteRa.UGroupBox
    Friend WithEvents tbAdresseFirma As Milazo.RenteRa.UTextbox
    Friend WithEvents tbAdressePLZ As Milazo.RenteRa.UTextbox
    Friend WithEvents tbAdresseStrasse As Milazo.RenteRa.UTextbox
    Friend WithEvents tbAdresseAnsprechpartner As Milazo.RenteRa.UTextbox
    Friend WithEvents tbAdresseEmail As Milazo.RenteRa.UTextbox
    Friend WithEvents tbAdresseFax As Milazo.RenteRa.UTextbox
    Friend WithEvents tbAdresseTelefon As Milazo.RenteRa.UTextbox
    Friend WithEvents tbAdresseLand As Milazo.RenteRa.UTextbox
    Friend WithEvents tbAdresseOrt As Milazo.RenteRa.UTextbox
    Friend WithEvents grbPlaner As Milazo.RenteRa.UGroupBox
    Friend WithEvents tbPlanerEmail As Milazo.RenteRa.UTextbox
    Friend WithEvents tbPlanerFax As Milazo.RenteRa.UTextbox
    Friend WithEvents tbPlanerTelefon As Milazo.RenteRa.UTextbox
    Friend WithEvents tbPlanerLand As Milazo.RenteRa.UTextbox
    Friend WithEvents tbPlanerOrt As Milazo.RenteRa.UTextbox
    Friend WithEvents tbPlanerFirma As Milazo.RenteRa.UTextbox
    Friend WithEvents tbPlanerPLZ As Milazo.RenteRa.UTextbox
    Friend WithEvents tbPlanerStrasse As Milazo.RenteRa.UTextbox
    Friend WithEvents tbPlanerAnsprechpartner As Milazo.RenteRa.UTextbox
    Friend WithEvents grbBauherr As Milazo.RenteRa.UGroupBox
    Friend WithEvents tbBauherrEmail As Milazo.RenteRa.UTextbox
    Friend WithEvents tbBauherrFax As Milazo.RenteRa.UTextbox
    Friend WithEvents tbBauherrTelefon As Milazo.RenteRa.UTextbox
    Friend WithEvents tbBauherrLand As Milazo.RenteRa.UTextbox
    Friend WithEvents tbBauherrOrt As Milazo.RenteRa.UTextbox
    Friend WithEvents tbBauherrFirma As Milazo.RenteRa.UTextbox
    Friend WithEvents tbBauherrPLZ As Milazo.RenteRa.UTextbox
    Friend WithEvents tbBauherrStrasse As Milazo.RenteRa.UTextbox
    Friend WithEvents tbBauherrAnsprechpartner As Milazo.RenteRa.UTextbox
    Friend WithEvents bnCancel As Milazo.RenteRa.UButton
    Friend WithEvents tblProjectData As Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel2 As Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As Windows.Forms.FlowLayoutPanel
    Friend WithEvents tblProjekt As Windows.Forms.TableLayoutPanel
    Friend WithEvents tblBauherr As Windows.Forms.TableLayoutPanel
    Friend WithEvents tblPlaner As Windows.Forms.TableLayoutPanel
    Friend WithEvents tblAdresse As Windows.Forms.TableLayoutPanel
End Class
