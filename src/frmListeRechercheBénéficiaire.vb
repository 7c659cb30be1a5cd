''' <summary>
''' Recherche d'un bénéficiaire déjà saisi dans le dossier en cours, par sa raison sociale ; la
''' ligne choisie remplit le bénéficiaire de la fenêtre appelante.
''' </summary>
Public Class frmListeRechercheBénéficiaire
    Inherits System.Windows.Forms.Form

    ' Fenêtre appelante, fixée avant Show ("VTE_SUSPENSION" : la saisie trimestrielle).
    Public FORM_BENEF As String

    Friend WithEvents txtFiltre As New TextBox
    Friend WithEvents dtgvBénéficiaires As New DataGridView

    ''' <summary>
    ''' The grid is added before the filter box. The box, added last, is docked first at the top, so
    ''' the Fill grid takes only the space left below it.
    ''' </summary>
    Public Sub New()
        Text = "Recherche d'un bénéficiaire"
        Size = New Size(900, 400)
        txtFiltre.Dock = DockStyle.Top
        dtgvBénéficiaires.Dock = DockStyle.Fill
        dtgvBénéficiaires.ReadOnly = True
        dtgvBénéficiaires.AllowUserToAddRows = False
        dtgvBénéficiaires.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dtgvBénéficiaires.MultiSelect = False
        Controls.Add(dtgvBénéficiaires)
        Controls.Add(txtFiltre)
    End Sub

    Private Sub frmListeRechercheBénéficiaire_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = frmPrincipal
        MISE_EN_FORME_GRILLEE(dtgvBénéficiaires)
        ' The grid is filled once at load by calling the filter handler directly. With the box
        ' still empty, the pattern is "%%".
        txtFiltre_TextChanged(Nothing, Nothing)
    End Sub

    ' Un bénéficiaire par ligne, parmi les lignes du dossier dont la raison sociale contient le filtre.
    Private Sub txtFiltre_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFiltre.TextChanged
        ' This runs again on every keystroke. Each time, the file's rows are reloaded with the
        ' typed text placed between two % signs.
        Dim LIGNES As DataTable = ConnexionBDD.DTS(My.Settings.lblPathMDB, "_003_DETAILS_ANNEXES", "DET_DOSSIER", "=", My.Settings.lblCodeDossier, _
                                                   "DET_RAISON", "LIKE", "%" & txtFiltre.Text & "%").Tables("_003_DETAILS_ANNEXES")
        ' The True argument keeps only distinct rows over these eight columns. Two invoices for
        ' one beneficiary with identical fields give one line, but a different address gives two
        ' lines.
        dtgvBénéficiaires.DataSource = LIGNES.DefaultView.ToTable(True, "DET_RAISON", "DET_IDENT_TYPE", "DET_IDENT_NUM", "DET_IDENT_CLEF", "DET_IDENT_TVA", "DET_IDENT_CAT", "DET_IDENT_ETAB", "DET_ADRESSE")
        ' These column indexes follow the order of the ToTable list above, so a change to that
        ' list must be mirrored here.
        GESTION_COLONNES(dtgvBénéficiaires.Columns(0), True, "Raison", 200, True, 1)
        GESTION_COLONNES(dtgvBénéficiaires.Columns(1), True, "Type Id.", 60, True, 2)
        GESTION_COLONNES(dtgvBénéficiaires.Columns(2), True, "Num. Ident.", 90, True, 2)
        GESTION_COLONNES(dtgvBénéficiaires.Columns(3), True, "Clef", 40, True, 2)
        GESTION_COLONNES(dtgvBénéficiaires.Columns(4), True, "TVA", 40, True, 2)
        GESTION_COLONNES(dtgvBénéficiaires.Columns(5), True, "Cat", 40, True, 2)
        GESTION_COLONNES(dtgvBénéficiaires.Columns(6), True, "Etab", 50, True, 2)
        GESTION_COLONNES(dtgvBénéficiaires.Columns(7), True, "Adresse", 200, True, 1)
    End Sub

    Private Sub dtgvBénéficiaires_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgvBénéficiaires.DoubleClick
        CHOISIR_BENEFICIAIRE()
    End Sub

    Private Sub dtgvBénéficiaires_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgvBénéficiaires.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            CHOISIR_BENEFICIAIRE()
        End If
    End Sub

    ' Le type d'identifiant passe en premier : son changement remet à zéro les autres champs.
    Private Sub CHOISIR_BENEFICIAIRE()
        ' There is no current row when the filter matches nothing.
        If dtgvBénéficiaires.CurrentRow Is Nothing Then Exit Sub
        Dim LIGNE As DataRowView = dtgvBénéficiaires.CurrentRow.DataBoundItem
        ' For any other FORM_BENEF value, nothing is filled and the window just closes.
        If FORM_BENEF = "VTE_SUSPENSION" Then
            With frmSaisieTrimestre
                ' The stored type runs from 1 to 4 while the list index runs from 0 to 3. For
                ' example, type 2 selects index 1. For type 1, the handler sets the establishment
                ' to "000" before the stored value replaces it below.
                .cmbBenefTypeIdentifiant.SelectedIndex = LIGNE("DET_IDENT_TYPE") - 1
                ' Appending "" turns a DBNull column into an empty string before it is assigned to
                ' Text.
                .txtBenefIdentifiant.Text = LIGNE("DET_IDENT_NUM") & ""
                .cmbBenefClef.Text = LIGNE("DET_IDENT_CLEF") & ""
                .cmbBenefTVA.Text = LIGNE("DET_IDENT_TVA") & ""
                .cmbBenefCatégorie.Text = LIGNE("DET_IDENT_CAT") & ""
                .txtBenefEtab.Text = LIGNE("DET_IDENT_ETAB") & ""
                .txtBenefRaison.Text = LIGNE("DET_RAISON") & ""
                .txtBenefAdresse.Text = LIGNE("DET_ADRESSE") & ""
            End With
        End If
        Close()
    End Sub

End Class
