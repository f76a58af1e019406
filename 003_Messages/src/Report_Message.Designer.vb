<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Report_Message
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le concepteur de rapports
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le concepteur de rapports
    'Elle peut être modifiée à l'aide du concepteur de rapports.  Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Report_Message))
    Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
    Me.Xr_Message = New DevExpress.XtraReports.UI.XRRichText()
    Me.Tableau_Entete = New DevExpress.XtraReports.UI.XRTable()
    Me.Ligne_De = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Expediteur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Expediteur_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Envoye = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Envoi = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Envoi_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_A = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_A = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_A_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Cc = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Destinataire = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_DestinataireCc_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Objet = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Objet = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Objet_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Emplacement = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Emplacement = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Emplacement_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_PJ = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_PJ = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_PJ_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Interligne = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Contact = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Contact = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Contact_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Affaire = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Affaire = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Affaire_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_ApresContacts = New DevExpress.XtraReports.UI.XRTableRow()
    Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Debut = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Debut = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Debut_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Fin = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Fin = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Fin_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Disponibilite = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Disponibilite = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Disponibilite_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Periodicite = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Periodicite = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Periodicite_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_CriterePeriodicite = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_CriterePeriodicite = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_CriterePeriodicite_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_EtatReunion = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Etat = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Etat_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Organisateur = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Organisateur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Organisateur_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Importance = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Importance = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Importance_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Ligne_Indicateur = New DevExpress.XtraReports.UI.XRTableRow()
    Me.Cell_Indicateur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Cell_Indicateur_Valeur = New DevExpress.XtraReports.UI.XRTableCell()
    Me.Label_Login = New DevExpress.XtraReports.UI.XRLabel()
    Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
    Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
    Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
    Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
    CType(Me.Xr_Message, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Tableau_Entete, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
    '
    'Detail
    '
    Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Xr_Message, Me.Tableau_Entete, Me.Label_Login})
    Me.Detail.HeightF = 776.0417!
    Me.Detail.Name = "Detail"
    Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'Xr_Message
    '
    Me.Xr_Message.Borders = DevExpress.XtraPrinting.BorderSide.None
    Me.Xr_Message.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Xr_Message.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 498.9583!)
    Me.Xr_Message.Name = "Xr_Message"
    Me.Xr_Message.SerializableRtfString = ComponentResourceManager.GetString("Xr_Message.SerializableRtfString")
    Me.Xr_Message.SizeF = New System.Drawing.SizeF(675.0!, 277.0833!)
    Me.Xr_Message.StylePriority.UseBorders = False
    Me.Xr_Message.StylePriority.UseFont = False
    '
    'Tableau_Entete
    '
    Me.Tableau_Entete.BorderColor = System.Drawing.Color.Transparent
    Me.Tableau_Entete.LocationFloat = New DevExpress.Utils.PointFloat(0.0001271566!, 35.50002!)
    Me.Tableau_Entete.Name = "Tableau_Entete"
    Me.Tableau_Entete.Padding = New DevExpress.XtraPrinting.PaddingInfo(3, 0, 0, 0, 100.0!)
    Me.Tableau_Entete.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.Ligne_De, Me.Ligne_Envoye, Me.Ligne_A, Me.Ligne_Cc, Me.Ligne_Objet, Me.Ligne_Emplacement, Me.Ligne_PJ, Me.XrTableRow8, Me.Ligne_Contact, Me.Ligne_Affaire, Me.Ligne_ApresContacts, Me.Ligne_Debut, Me.Ligne_Fin, Me.Ligne_Disponibilite, Me.Ligne_Periodicite, Me.Ligne_CriterePeriodicite, Me.Ligne_EtatReunion, Me.Ligne_Organisateur, Me.Ligne_Importance, Me.Ligne_Indicateur})
    Me.Tableau_Entete.SizeF = New System.Drawing.SizeF(674.9999!, 425.0!)
    Me.Tableau_Entete.StylePriority.UseBorderColor = False
    Me.Tableau_Entete.StylePriority.UsePadding = False
    Me.Tableau_Entete.StylePriority.UseTextAlignment = False
    Me.Tableau_Entete.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'Ligne_De
    '
    Me.Ligne_De.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Expediteur, Me.Cell_Expediteur_Valeur})
    Me.Ligne_De.Name = "Ligne_De"
    Me.Ligne_De.Weight = 0.8R
    '
    'Cell_Expediteur
    '
    Me.Cell_Expediteur.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Expediteur.Multiline = True
    Me.Cell_Expediteur.Name = "Cell_Expediteur"
    Me.Cell_Expediteur.StylePriority.UseFont = False
    Me.Cell_Expediteur.Text = "De :"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
    Me.Cell_Expediteur.Weight = 0.46153824665135282R
    '
    'Cell_Expediteur_Valeur
    '
    Me.Cell_Expediteur_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Expediteur_Valeur.Name = "Cell_Expediteur_Valeur"
    Me.Cell_Expediteur_Valeur.StylePriority.UseFont = False
    Me.Cell_Expediteur_Valeur.Text = "[Expediteur]"
    Me.Cell_Expediteur_Valeur.Weight = 2.5384617533486473R
    '
    'Ligne_Envoye
    '
    Me.Ligne_Envoye.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Envoi, Me.Cell_Envoi_Valeur})
    Me.Ligne_Envoye.Name = "Ligne_Envoye"
    Me.Ligne_Envoye.Weight = 0.7999999999999999R
    '
    'Cell_Envoi
    '
    Me.Cell_Envoi.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Envoi.Name = "Cell_Envoi"
    Me.Cell_Envoi.StylePriority.UseFont = False
    Me.Cell_Envoi.Text = "Envoyé :"
    Me.Cell_Envoi.Weight = 0.46153824665135282R
    '
    'Cell_Envoi_Valeur
    '
    Me.Cell_Envoi_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Envoi_Valeur.Name = "Cell_Envoi_Valeur"
    Me.Cell_Envoi_Valeur.StylePriority.UseFont = False
    Me.Cell_Envoi_Valeur.Text = "[DateReception]"
    Me.Cell_Envoi_Valeur.Weight = 2.5384617533486473R
    '
    'Ligne_A
    '
    Me.Ligne_A.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_A, Me.Cell_A_Valeur})
    Me.Ligne_A.Name = "Ligne_A"
    Me.Ligne_A.Weight = 0.7999999999999999R
    '
    'Cell_A
    '
    Me.Cell_A.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_A.Multiline = True
    Me.Cell_A.Name = "Cell_A"
    Me.Cell_A.StylePriority.UseFont = False
    Me.Cell_A.Text = "À :"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
    Me.Cell_A.Weight = 0.46153824665135282R
    '
    'Cell_A_Valeur
    '
    Me.Cell_A_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_A_Valeur.Name = "Cell_A_Valeur"
    Me.Cell_A_Valeur.StylePriority.UseFont = False
    Me.Cell_A_Valeur.Text = "[Destinataire]"
    Me.Cell_A_Valeur.Weight = 2.5384617533486473R
    '
    'Ligne_Cc
    '
    Me.Ligne_Cc.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Destinataire, Me.Cell_DestinataireCc_Valeur})
    Me.Ligne_Cc.Name = "Ligne_Cc"
    Me.Ligne_Cc.Weight = 0.8R
    '
    'Cell_Destinataire
    '
    Me.Cell_Destinataire.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Destinataire.Name = "Cell_Destinataire"
    Me.Cell_Destinataire.StylePriority.UseFont = False
    Me.Cell_Destinataire.Text = "Cc :"
    Me.Cell_Destinataire.Weight = 0.46153824665135282R
    '
    'Cell_DestinataireCc_Valeur
    '
    Me.Cell_DestinataireCc_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_DestinataireCc_Valeur.Name = "Cell_DestinataireCc_Valeur"
    Me.Cell_DestinataireCc_Valeur.StylePriority.UseFont = False
    Me.Cell_DestinataireCc_Valeur.Text = "[DestinataireCc]"
    Me.Cell_DestinataireCc_Valeur.Weight = 2.5384617533486473R
    '
    'Ligne_Objet
    '
    Me.Ligne_Objet.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Objet, Me.Cell_Objet_Valeur})
    Me.Ligne_Objet.Name = "Ligne_Objet"
    Me.Ligne_Objet.Weight = 0.8R
    '
    'Cell_Objet
    '
    Me.Cell_Objet.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Objet.Name = "Cell_Objet"
    Me.Cell_Objet.StylePriority.UseFont = False
    Me.Cell_Objet.Text = "Objet :"
    Me.Cell_Objet.Weight = 0.46153824665135282R
    '
    'Cell_Objet_Valeur
    '
    Me.Cell_Objet_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Objet_Valeur.Name = "Cell_Objet_Valeur"
    Me.Cell_Objet_Valeur.StylePriority.UseFont = False
    Me.Cell_Objet_Valeur.Text = "[Objet]"
    Me.Cell_Objet_Valeur.Weight = 2.5384617533486473R
    '
    'Ligne_Emplacement
    '
    Me.Ligne_Emplacement.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Emplacement, Me.Cell_Emplacement_Valeur})
    Me.Ligne_Emplacement.Name = "Ligne_Emplacement"
    Me.Ligne_Emplacement.Visible = False
    Me.Ligne_Emplacement.Weight = 0.8R
    '
    'Cell_Emplacement
    '
    Me.Cell_Emplacement.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Emplacement.Name = "Cell_Emplacement"
    Me.Cell_Emplacement.StylePriority.UseFont = False
    Me.Cell_Emplacement.Text = "Emplacement :"
    Me.Cell_Emplacement.Weight = 0.46153824665135282R
    '
    'Cell_Emplacement_Valeur
    '
    Me.Cell_Emplacement_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Emplacement_Valeur.Name = "Cell_Emplacement_Valeur"
    Me.Cell_Emplacement_Valeur.StylePriority.UseFont = False
    Me.Cell_Emplacement_Valeur.Text = "[Emplacement]"
    Me.Cell_Emplacement_Valeur.Weight = 2.5384617533486473R
    '
    'Ligne_PJ
    '
    Me.Ligne_PJ.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_PJ, Me.Cell_PJ_Valeur})
    Me.Ligne_PJ.Name = "Ligne_PJ"
    Me.Ligne_PJ.Weight = 0.8R
    '
    'Cell_PJ
    '
    Me.Cell_PJ.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_PJ.Name = "Cell_PJ"
    Me.Cell_PJ.StylePriority.UseFont = False
    Me.Cell_PJ.Text = "Pièces jointes :"
    Me.Cell_PJ.Weight = 0.46153824665135282R
    '
    'Cell_PJ_Valeur
    '
    Me.Cell_PJ_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_PJ_Valeur.Name = "Cell_PJ_Valeur"
    Me.Cell_PJ_Valeur.StylePriority.UseFont = False
    Me.Cell_PJ_Valeur.Text = "[PiecesJointes]"
    Me.Cell_PJ_Valeur.Weight = 2.5384617533486473R
    '
    'XrTableRow8
    '
    Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Interligne})
    Me.XrTableRow8.Name = "XrTableRow8"
    Me.XrTableRow8.Weight = 0.80000000000000027R
    '
    'Cell_Interligne
    '
    Me.Cell_Interligne.Name = "Cell_Interligne"
    Me.Cell_Interligne.Weight = 3.0R
    '
    'Ligne_Contact
    '
    Me.Ligne_Contact.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Contact, Me.Cell_Contact_Valeur})
    Me.Ligne_Contact.Name = "Ligne_Contact"
    Me.Ligne_Contact.Weight = 0.80000000000000027R
    '
    'Cell_Contact
    '
    Me.Cell_Contact.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Contact.Name = "Cell_Contact"
    Me.Cell_Contact.StylePriority.UseFont = False
    Me.Cell_Contact.Text = "Contact :"
    Me.Cell_Contact.Weight = 0.46153819608965522R
    '
    'Cell_Contact_Valeur
    '
    Me.Cell_Contact_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Contact_Valeur.Name = "Cell_Contact_Valeur"
    Me.Cell_Contact_Valeur.StylePriority.UseFont = False
    Me.Cell_Contact_Valeur.Text = "[Contact]"
    Me.Cell_Contact_Valeur.Weight = 2.538461803910345R
    '
    'Ligne_Affaire
    '
    Me.Ligne_Affaire.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Affaire, Me.Cell_Affaire_Valeur})
    Me.Ligne_Affaire.Name = "Ligne_Affaire"
    Me.Ligne_Affaire.Weight = 0.80000000000000027R
    '
    'Cell_Affaire
    '
    Me.Cell_Affaire.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Affaire.Name = "Cell_Affaire"
    Me.Cell_Affaire.StylePriority.UseFont = False
    Me.Cell_Affaire.Text = "Affaire :"
    Me.Cell_Affaire.Weight = 0.46153826651484864R
    '
    'Cell_Affaire_Valeur
    '
    Me.Cell_Affaire_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Affaire_Valeur.Name = "Cell_Affaire_Valeur"
    Me.Cell_Affaire_Valeur.StylePriority.UseFont = False
    Me.Cell_Affaire_Valeur.Text = "[Affaire]"
    Me.Cell_Affaire_Valeur.Weight = 2.5384617334851516R
    '
    'Ligne_ApresContacts
    '
    Me.Ligne_ApresContacts.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1})
    Me.Ligne_ApresContacts.Name = "Ligne_ApresContacts"
    Me.Ligne_ApresContacts.Visible = False
    Me.Ligne_ApresContacts.Weight = 0.6R
    '
    'XrTableCell1
    '
    Me.XrTableCell1.Multiline = True
    Me.XrTableCell1.Name = "XrTableCell1"
    Me.XrTableCell1.Text = Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
    Me.XrTableCell1.Weight = 3.0000000000000004R
    '
    'Ligne_Debut
    '
    Me.Ligne_Debut.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Debut, Me.Cell_Debut_Valeur})
    Me.Ligne_Debut.Name = "Ligne_Debut"
    Me.Ligne_Debut.Visible = False
    Me.Ligne_Debut.Weight = 0.80000000000000016R
    '
    'Cell_Debut
    '
    Me.Cell_Debut.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Debut.Name = "Cell_Debut"
    Me.Cell_Debut.StylePriority.UseFont = False
    Me.Cell_Debut.Text = "Début :"
    Me.Cell_Debut.Weight = 0.77403816584296543R
    '
    'Cell_Debut_Valeur
    '
    Me.Cell_Debut_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Debut_Valeur.Name = "Cell_Debut_Valeur"
    Me.Cell_Debut_Valeur.StylePriority.UseFont = False
    Me.Cell_Debut_Valeur.Text = "[Début]"
    Me.Cell_Debut_Valeur.Weight = 2.2259618341570353R
    '
    'Ligne_Fin
    '
    Me.Ligne_Fin.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Fin, Me.Cell_Fin_Valeur})
    Me.Ligne_Fin.Name = "Ligne_Fin"
    Me.Ligne_Fin.Visible = False
    Me.Ligne_Fin.Weight = 0.7999999999999999R
    '
    'Cell_Fin
    '
    Me.Cell_Fin.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Fin.Name = "Cell_Fin"
    Me.Cell_Fin.StylePriority.UseFont = False
    Me.Cell_Fin.Text = "Fin :"
    Me.Cell_Fin.Weight = 0.77403816584296543R
    '
    'Cell_Fin_Valeur
    '
    Me.Cell_Fin_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Fin_Valeur.Name = "Cell_Fin_Valeur"
    Me.Cell_Fin_Valeur.StylePriority.UseFont = False
    Me.Cell_Fin_Valeur.Text = "[Fin]"
    Me.Cell_Fin_Valeur.Weight = 2.2259618341570353R
    '
    'Ligne_Disponibilite
    '
    Me.Ligne_Disponibilite.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Disponibilite, Me.Cell_Disponibilite_Valeur})
    Me.Ligne_Disponibilite.Name = "Ligne_Disponibilite"
    Me.Ligne_Disponibilite.Visible = False
    Me.Ligne_Disponibilite.Weight = 1.2000000000000002R
    '
    'Cell_Disponibilite
    '
    Me.Cell_Disponibilite.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Disponibilite.Name = "Cell_Disponibilite"
    Me.Cell_Disponibilite.StylePriority.UseFont = False
    Me.Cell_Disponibilite.Text = "Afficher la disponibilité :"
    Me.Cell_Disponibilite.Weight = 0.77403816584296543R
    '
    'Cell_Disponibilite_Valeur
    '
    Me.Cell_Disponibilite_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Disponibilite_Valeur.Name = "Cell_Disponibilite_Valeur"
    Me.Cell_Disponibilite_Valeur.StylePriority.UseFont = False
    Me.Cell_Disponibilite_Valeur.StylePriority.UseTextAlignment = False
    Me.Cell_Disponibilite_Valeur.Text = "[Disponibilite]"
    Me.Cell_Disponibilite_Valeur.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    Me.Cell_Disponibilite_Valeur.Weight = 2.2259618341570353R
    '
    'Ligne_Periodicite
    '
    Me.Ligne_Periodicite.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Periodicite, Me.Cell_Periodicite_Valeur})
    Me.Ligne_Periodicite.Name = "Ligne_Periodicite"
    Me.Ligne_Periodicite.Visible = False
    Me.Ligne_Periodicite.Weight = 0.80000000000000016R
    '
    'Cell_Periodicite
    '
    Me.Cell_Periodicite.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Periodicite.Name = "Cell_Periodicite"
    Me.Cell_Periodicite.StylePriority.UseFont = False
    Me.Cell_Periodicite.Text = "Périodicité :"
    Me.Cell_Periodicite.Weight = 0.77403816584296543R
    '
    'Cell_Periodicite_Valeur
    '
    Me.Cell_Periodicite_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Periodicite_Valeur.Name = "Cell_Periodicite_Valeur"
    Me.Cell_Periodicite_Valeur.StylePriority.UseFont = False
    Me.Cell_Periodicite_Valeur.Text = "[Periodicite]"
    Me.Cell_Periodicite_Valeur.Weight = 2.2259618341570353R
    '
    'Ligne_CriterePeriodicite
    '
    Me.Ligne_CriterePeriodicite.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_CriterePeriodicite, Me.Cell_CriterePeriodicite_Valeur})
    Me.Ligne_CriterePeriodicite.Name = "Ligne_CriterePeriodicite"
    Me.Ligne_CriterePeriodicite.Visible = False
    Me.Ligne_CriterePeriodicite.Weight = 1.2R
    '
    'Cell_CriterePeriodicite
    '
    Me.Cell_CriterePeriodicite.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_CriterePeriodicite.Name = "Cell_CriterePeriodicite"
    Me.Cell_CriterePeriodicite.StylePriority.UseFont = False
    Me.Cell_CriterePeriodicite.Text = "Critère de périodicité :"
    Me.Cell_CriterePeriodicite.Weight = 0.77403816584296543R
    '
    'Cell_CriterePeriodicite_Valeur
    '
    Me.Cell_CriterePeriodicite_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_CriterePeriodicite_Valeur.Name = "Cell_CriterePeriodicite_Valeur"
    Me.Cell_CriterePeriodicite_Valeur.StylePriority.UseFont = False
    Me.Cell_CriterePeriodicite_Valeur.Text = "[CriterePeriodicite]"
    Me.Cell_CriterePeriodicite_Valeur.Weight = 2.2259618341570353R
    '
    'Ligne_EtatReunion
    '
    Me.Ligne_EtatReunion.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Etat, Me.Cell_Etat_Valeur})
    Me.Ligne_EtatReunion.Name = "Ligne_EtatReunion"
    Me.Ligne_EtatReunion.Visible = False
    Me.Ligne_EtatReunion.Weight = 0.7999999999999999R
    '
    'Cell_Etat
    '
    Me.Cell_Etat.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Etat.Name = "Cell_Etat"
    Me.Cell_Etat.StylePriority.UseFont = False
    Me.Cell_Etat.Text = "État de la réunion :"
    Me.Cell_Etat.Weight = 0.77403816584296543R
    '
    'Cell_Etat_Valeur
    '
    Me.Cell_Etat_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Etat_Valeur.Name = "Cell_Etat_Valeur"
    Me.Cell_Etat_Valeur.StylePriority.UseFont = False
    Me.Cell_Etat_Valeur.Text = "[État]"
    Me.Cell_Etat_Valeur.Weight = 2.2259618341570353R
    '
    'Ligne_Organisateur
    '
    Me.Ligne_Organisateur.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Organisateur, Me.Cell_Organisateur_Valeur})
    Me.Ligne_Organisateur.Name = "Ligne_Organisateur"
    Me.Ligne_Organisateur.Visible = False
    Me.Ligne_Organisateur.Weight = 1.2000000000000002R
    '
    'Cell_Organisateur
    '
    Me.Cell_Organisateur.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Organisateur.Name = "Cell_Organisateur"
    Me.Cell_Organisateur.StylePriority.UseFont = False
    Me.Cell_Organisateur.Text = "Organisateur :"
    Me.Cell_Organisateur.Weight = 0.77403816584296543R
    '
    'Cell_Organisateur_Valeur
    '
    Me.Cell_Organisateur_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Organisateur_Valeur.Name = "Cell_Organisateur_Valeur"
    Me.Cell_Organisateur_Valeur.StylePriority.UseFont = False
    Me.Cell_Organisateur_Valeur.Text = "[Organisateur]"
    Me.Cell_Organisateur_Valeur.Weight = 2.2259618341570353R
    '
    'Ligne_Importance
    '
    Me.Ligne_Importance.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Importance, Me.Cell_Importance_Valeur})
    Me.Ligne_Importance.Name = "Ligne_Importance"
    Me.Ligne_Importance.Weight = 0.7999999999999999R
    '
    'Cell_Importance
    '
    Me.Cell_Importance.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Importance.Name = "Cell_Importance"
    Me.Cell_Importance.StylePriority.UseFont = False
    Me.Cell_Importance.Text = "Importance :"
    Me.Cell_Importance.Weight = 0.65865374006464008R
    '
    'Cell_Importance_Valeur
    '
    Me.Cell_Importance_Valeur.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Importance_Valeur.Name = "Cell_Importance_Valeur"
    Me.Cell_Importance_Valeur.StylePriority.UseFont = False
    Me.Cell_Importance_Valeur.Text = "[Importance]"
    Me.Cell_Importance_Valeur.Weight = 2.3413462599353596R
    '
    'Ligne_Indicateur
    '
    Me.Ligne_Indicateur.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.Cell_Indicateur, Me.Cell_Indicateur_Valeur})
    Me.Ligne_Indicateur.Name = "Ligne_Indicateur"
    Me.Ligne_Indicateur.Weight = 0.7999999999999999R
    '
    'Cell_Indicateur
    '
    Me.Cell_Indicateur.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Cell_Indicateur.Name = "Cell_Indicateur"
    Me.Cell_Indicateur.StylePriority.UseFont = False
    Me.Cell_Indicateur.Text = "Indicateur de suivi :"
    Me.Cell_Indicateur.Weight = 0.65865374006464008R
    '
    'Cell_Indicateur_Valeur
    '
    Me.Cell_Indicateur_Valeur.Font = New System.Drawing.Font("Arial", 9.75!)
    Me.Cell_Indicateur_Valeur.Name = "Cell_Indicateur_Valeur"
    Me.Cell_Indicateur_Valeur.StylePriority.UseFont = False
    Me.Cell_Indicateur_Valeur.Text = "[Indicateur]"
    Me.Cell_Indicateur_Valeur.Weight = 2.3413462599353596R
    '
    'Label_Login
    '
    Me.Label_Login.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
    Me.Label_Login.BorderWidth = 3.0!
    Me.Label_Login.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label_Login.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
    Me.Label_Login.Name = "Label_Login"
    Me.Label_Login.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.Label_Login.SizeF = New System.Drawing.SizeF(675.0!, 24.04167!)
    Me.Label_Login.StylePriority.UseBorders = False
    Me.Label_Login.StylePriority.UseBorderWidth = False
    Me.Label_Login.StylePriority.UseFont = False
    Me.Label_Login.StylePriority.UseTextAlignment = False
    Me.Label_Login.Text = "[Nom] [Prénom]"
    Me.Label_Login.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
    '
    'TopMargin
    '
    Me.TopMargin.Borders = DevExpress.XtraPrinting.BorderSide.Bottom
    Me.TopMargin.BorderWidth = 2.0!
    Me.TopMargin.HeightF = 82.0!
    Me.TopMargin.Name = "TopMargin"
    Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.TopMargin.StylePriority.UseBorders = False
    Me.TopMargin.StylePriority.UseBorderWidth = False
    Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'BottomMargin
    '
    Me.BottomMargin.Name = "BottomMargin"
    Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
    Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
    '
    'PageFooter
    '
    Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1})
    Me.PageFooter.HeightF = 47.91667!
    Me.PageFooter.Name = "PageFooter"
    '
    'XrPageInfo1
    '
    Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(329.5832!, 9.999974!)
    Me.XrPageInfo1.Name = "XrPageInfo1"
    Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
    Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.Number
    Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(19.79169!, 23.0!)
    Me.XrPageInfo1.StylePriority.UseTextAlignment = False
    Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
    '
    'Report_Message
    '
    Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.PageFooter})
    Me.Margins = New System.Drawing.Printing.Margins(74, 78, 82, 100)
    Me.PageHeight = 1169
    Me.PageWidth = 827
    Me.PaperKind = System.Drawing.Printing.PaperKind.A4
    Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
    Me.Version = "12.2"
    CType(Me.Xr_Message, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Tableau_Entete, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Private WithEvents Label_Login As DevExpress.XtraReports.UI.XRLabel
    Private WithEvents Xr_Message As DevExpress.XtraReports.UI.XRRichText
    Private WithEvents Tableau_Entete As DevExpress.XtraReports.UI.XRTable
    Private WithEvents Cell_Expediteur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Expediteur_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Envoi As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Envoi_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_A As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_A_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Destinataire As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_DestinataireCc_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Objet As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Objet_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_PJ As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_PJ_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow8 As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Cell_Interligne As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Private WithEvents Ligne_PJ As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Objet As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Cc As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_A As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Envoye As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_De As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Contact As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Cell_Contact As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Contact_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Ligne_Affaire As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Cell_Affaire As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Affaire_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Emplacement As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Emplacement_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Debut As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Debut_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Fin As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Fin_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Disponibilite As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Disponibilite_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Etat As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Etat_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Organisateur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Organisateur_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Periodicite As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Periodicite_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Importance As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Importance_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Indicateur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_Indicateur_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Ligne_Indicateur As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Organisateur As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Importance As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_EtatReunion As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Periodicite As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Disponibilite As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Fin As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Debut As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_Emplacement As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Cell_CriterePeriodicite As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Cell_CriterePeriodicite_Valeur As DevExpress.XtraReports.UI.XRTableCell
    Private WithEvents Ligne_CriterePeriodicite As DevExpress.XtraReports.UI.XRTableRow
    Private WithEvents Ligne_ApresContacts As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
End Class
