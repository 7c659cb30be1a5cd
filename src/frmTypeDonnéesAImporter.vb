''' <summary>
''' Format attendu des données à importer pour une annexe : les colonnes que l'audit de
''' frmImportExcel exige ou contrôle, avec le genre de valeur de chacune.
''' </summary>
Public Class frmTypeDonnéesAImporter
    Inherits System.Windows.Forms.Form

    ' Annexe fixée par l'appelant avant Show : "T1" à "T4" ou "A1" à "A6".
    Public ANNEXE As String

    ''' <summary>
    ''' The grid is the window's only control: it is created with the field, docked to fill the
    ''' form, read-only, with no header column and no blank row for input.
    ''' </summary>
    Friend WithEvents dtgvFormat As New DataGridView

    ''' <summary>
    ''' These three texts are shared by many annexes, so changing one changes every grid row that
    ''' uses it.
    ''' </summary>
    Private Const TEXTE As String = "Texte non vide"
    Private Const MONTANT As String = "Nombre (montant)"
    Private Const IDENTIFIANT As String = "M.F (1234567/A/A/M/000), C.I.N (8 chiffres), passeport ou autre, selon le type"

    Public Sub New()
        Text = "Format des données à importer"
        Size = New Size(760, 480)
        dtgvFormat.Dock = DockStyle.Fill
        dtgvFormat.ReadOnly = True
        dtgvFormat.AllowUserToAddRows = False
        dtgvFormat.RowHeadersVisible = False
        ' The three columns must exist before Load runs, because Load addresses Columns(0) to
        ' Columns(2) to set their titles and widths.
        dtgvFormat.ColumnCount = 3
        Controls.Add(dtgvFormat)
    End Sub

    ' Show sur la fenêtre déjà ouverte : elle est remplie pour l'ANNEXE que l'appelant vient de
    ' fixer et passe au premier plan. Sous Mono, les fenêtres filles recréées en fixant MdiParent
    ' restent affichées devant ; les autres sont remises derrière elle, dans leur ordre.
    Public Shadows Sub Show()
        ' Load is raised only before a form is first shown, so when the window is already open it
        ' is called directly to rebuild the grid for the ANNEXE just set.
        If Visible Then
            frmTypeDonnéesAImporter_Load(Me, EventArgs.Empty)
            Activate()
            ' ToList takes a copy of the sibling windows first, because SendToBack reorders the
            ' same Controls collection that is being walked.
            For Each FENETRE In Parent.Controls.OfType(Of Form).Where(Function(F) F IsNot Me).ToList()
                FENETRE.SendToBack()
            Next
        End If
        ' On the first call Visible is False, so only this line runs, and showing the form raises
        ' Load for the first fill.
        MyBase.Show()
    End Sub

    Private Sub frmTypeDonnéesAImporter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = frmPrincipal
        Text = "Format des données à importer - " & ANNEXE
        MISE_EN_FORME_GRILLEE(dtgvFormat)
        GESTION_COLONNES(dtgvFormat.Columns(0), True, "Colonne", 260, True, 1)
        GESTION_COLONNES(dtgvFormat.Columns(1), True, "Valeur attendue", 360, True, 1)
        GESTION_COLONNES(dtgvFormat.Columns(2), True, "Obligatoire", 90, True, 2)
        ' Each entry is "column|expected value|required". For example, "Adresse|Texte non
        ' vide|Oui" becomes three cells when it is split in the loop at the end.
        Dim IDENTITE() As String = {"Type Identifiant|1, 2, 3 ou 4|Oui", "Num. Ident.|" & IDENTIFIANT & "|Oui", "Raison Sociale|" & TEXTE & "|Oui", "Activité|" & TEXTE & "|Oui", "Adresse|" & TEXTE & "|Oui"}
        Dim RETENUE() As String = {"R/S opérée|" & MONTANT & "|Oui", "Mnt. Net Servi|" & MONTANT & "|Oui"}
        Dim LIGNES As New List(Of String)
        ' Annexes 2 à 6 : identité, colonnes d'assiette puis, sauf pour l'annexe 6, retenue et net servi.
        Dim ANNEXE_TIERS = Sub(ASSIETTES() As String, OBLIGATOIRE As String)
                               ' The lambda reads the ANNEXE field and appends to the LIGNES list
                               ' declared above, so it must be called after LIGNES has been
                               ' created.
                               LIGNES.AddRange(IDENTITE)
                               For Each ASSIETTE In ASSIETTES
                                   LIGNES.Add(ASSIETTE & "|" & MONTANT & "|" & OBLIGATOIRE)
                               Next
                               ' Annex A6 gets only the identity rows and its bases, and its bases
                               ' are passed "Non" as not required.
                               If ANNEXE <> "A6" Then LIGNES.AddRange(RETENUE)
                           End Sub
        ' Any ANNEXE value not listed here leaves LIGNES empty, so the grid ends up cleared with
        ' no rows.
        Select Case ANNEXE
            Case "T1", "T2", "T3", "T4"
                LIGNES.AddRange({"Num. Facture|" & TEXTE & "|Oui", "Date Facture|Date comprise dans le trimestre|Oui", "Type Identifiant|1, 2, 3 ou 4|Oui", _
                                 "Num. Ident.|" & IDENTIFIANT & "|Oui", "Raison Sociale|" & TEXTE & "|Oui", "Adresse|" & TEXTE & "|Oui", _
                                 "Num. Autorisation|" & TEXTE & "|Oui", "Date Autorisation|Date (avant la date facture si la case est cochée)|Oui", _
                                 "Mnt H. Taxes|" & MONTANT & "|Oui", "Tx Fodec|Nombre (taux)|Non", "Mnt Fodec|" & MONTANT & "|Non", _
                                 "Tx Droits Consom.|Nombre (taux)|Non", "Mnt D. Consom.|" & MONTANT & "|Non", "Tx TVA|Nombre (taux)|Non", "Mnt TVA|" & MONTANT & "|Non"})
            Case "A1"
                ' Annex A1 lists its own identity rows instead of IDENTITE: its identifier types
                ' are 2 or 3, and its identifier is plain non-empty text.
                LIGNES.AddRange({"Type Identifiant|2 ou 3|Oui", "Num. Ident.|" & TEXTE & "|Oui", "Nom & Prénom|" & TEXTE & "|Oui", "Poste|" & TEXTE & "|Oui", _
                                 "Adresse|" & TEXTE & "|Oui", "Sit. Familiale|1, 2, 3 ou 4|Oui", "Rev. Imposable|" & MONTANT & "|Oui", "R/S|" & MONTANT & "|Oui", _
                                 "Nb. Enfants|Nombre entier|Non", "Date Début|Date de l'exercice|Non", "Date Fin|Date de l'exercice|Non", "Nb. Jours|Nombre entier|Non", _
                                 "Avantages en nature|" & MONTANT & "|Non", "Brut Imposable|" & MONTANT & "|Non", "Rev. Réinvesti|" & MONTANT & "|Non", _
                                 "Retenue 20%|" & MONTANT & "|Non", "Redevance|" & MONTANT & "|Non", "Salaire Net|" & MONTANT & "|Non"})
            Case "A2"
                ANNEXE_TIERS({"Honoraire 15%", "Commissions 15%", "Courtages 15%", "Loyers 15%", "Rémun. Act. N. Commerc. 15%", "Honoraire Régime réel 5%", "Jetons de présence 20%", _
                              "Salariés occasionnels 15%", "Plus-value immobilière 2,5%", "Loyers des hôtels 5%", "Rémunérations Artistes et créateurs 5%", "Honoraire Bur. Etud. Export 2,5%"}, "Une au moins")
            Case "A3"
                ANNEXE_TIERS({"Int. Cpt. Spéciaux d'épargne 20%", "Int. Autres Cap. MObiliers 20%", "Int. Bques non établies 5%"}, "Une au moins")
            Case "A4"
                ANNEXE_TIERS({"Honoraire 15%", "Commissions 15%", "Courtages 15%", "Loyers 15%", "Rémun. Act. N. Commerc. 15%", "Activités de Construction 5%", "Activités de Montage 10%", _
                              "Services de Contrôle 15%", "Plus-value immob. 2,5%", "Revenus des valeurs mobilières 15%", "Jetons de présence 20%", "Plus-value de cession des actions 10-30%"}, "Une au moins")
                ' LIGNES was empty before ANNEXE_TIERS ran, so index 0 is the first IDENTITE row.
                ' For A4, its accepted types change from "1, 2, 3 ou 4" to "3 ou 4".
                LIGNES(0) = "Type Identifiant|3 ou 4|Oui"
            Case "A5"
                ANNEXE_TIERS({"Marché 1,5%", "TVA retenue à 50%", "TVA retenue à 100%"}, "Une au moins")
            Case "A6"
                ANNEXE_TIERS({"Mnt Ristourne Commerciale et Non Commerciale", "Mnt des ventes aux Personnes Physiques soumises au régime forfaitaire", "Mnt de l'avance sur les ventes aux forfaitaires"}, "Non")
        End Select
        ' Load revient quand MdiParent est fixé (Mono) et à chaque Show : la liste repart de zéro.
        dtgvFormat.Rows.Clear()
        For Each LIGNE In LIGNES
            ' Split returns a three-element String array, which Rows.Add takes as the values of
            ' the row's three cells, in order.
            dtgvFormat.Rows.Add(LIGNE.Split("|"c))
        Next
    End Sub

End Class
