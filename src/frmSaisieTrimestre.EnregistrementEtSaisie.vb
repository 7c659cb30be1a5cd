' Handles the quarterly entry form's save button and the input handlers of its beneficiary, amount
' and rate boxes. btnValider_Click reads every field into a DataRow. It then either adds a new
' record or rewrites the record whose order number is in txtNumOrdre, choosing by the button's
' caption. Afterwards it rebinds dtgvDétails to the rows of the current dossier, exercise, annex
' "SUS" and quarter, and advances the order number. The beneficiary handlers recompute the shared
' IDENT_VALIDE flag, which the save button checks, and flip two status pictures. The amount and
' rate handlers filter keystrokes, format on Leave and call each other's TextChanged handlers so
' the FODEC and DC amounts follow from HTVA.
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports System.Data.OleDb
Partial Public Class frmSaisieTrimestre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sub qui gérenre l'ajout ou la modification d'un enregistrement dans le dataset.
    ''' Elle actualise aussi le contrôle DGV
    ''' </summary>
    Private Sub btnValider_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValider.Click
        ' IDENT_VALIDE is the flag kept up to date by the beneficiary handlers below. When it is
        ' false the user may still save after confirming, and any answer other than Yes leaves
        ' without touching the database.
        If IDENT_VALIDE <> True Then
            Dim intMonRep As Integer
            intMonRep = MsgBox("Le numéro d'identifiant est erroné. Êtes-vous sûr de vouloir continuer ?", _
                               MsgBoxStyle.YesNo)
            If intMonRep <> vbYes Then
                Exit Sub
            End If
        End If

        ' The mode is chosen by the caption, including its accelerator ampersand. With any other
        ' caption the click does nothing after the identifier check.
        If btnValider.Text = "&Ajouter" Then
            ' The whole table is loaded without a filter only so that NewRow can build a row with
            ' the table's columns. The row stays detached until it is handed to
            ' AJOUTER_ENREGISTREMENT_A_DATASET.
            Dim dtsValider As DataSet = DTS(My.Settings.lblPathMDB, MATABLE)
            Dim dtaValider As DataTable = dtsValider.Tables(MATABLE)
            Dim drAjouterDonnées As DataRow
            drAjouterDonnées = dtsValider.Tables(MATABLE).NewRow

            drAjouterDonnées("DET_DOSSIER") = My.Settings.lblCodeDossier
            drAjouterDonnées("DET_EXERCICE") = My.Settings.lblExercice_En_Cours
            ' The annex is the constant "SUS", the same value used as a filter when the grid is
            ' reloaded, so the saved row shows up there.
            drAjouterDonnées("DET_ANNEXE") = "SUS"
            drAjouterDonnées("DET_TRIMESTRE") = TRIMESTRE_FRM
            ' The order number is stored as the box's text, in the zero-padded six-character form
            ' produced by the increment below.
            drAjouterDonnées("DET_NUM_ORDRE") = txtNumOrdre.Text
            drAjouterDonnées("DET_FACTURE_NUM") = txtNumFact.Text
            drAjouterDonnées("DET_FACTURE_DATE") = dtpDateFacture.Value
            drAjouterDonnées("DET_IDENT_TYPE") = TYPE_IDENT
            drAjouterDonnées("DET_IDENT_NUM") = txtBenefIdentifiant.Text
            drAjouterDonnées("DET_IDENT_CLEF") = Me.cmbBenefClef.Text
            drAjouterDonnées("DET_IDENT_TVA") = Me.cmbBenefTVA.Text
            drAjouterDonnées("DET_IDENT_CAT") = Me.cmbBenefCatégorie.Text
            ' The establishment code is written as the constant "000" here, not read from
            ' txtBenefEtab.
            drAjouterDonnées("DET_IDENT_ETAB") = "000"
            drAjouterDonnées("DET_RAISON") = txtBenefRaison.Text
            drAjouterDonnées("DET_ADRESSE") = txtBenefAdresse.Text
            drAjouterDonnées("DET_AUTORISATION_NUM") = txtNumAutoris.Text
            drAjouterDonnées("DET_AUTORISATION_DATE") = dtpDateAutoris.Value
            ' CDbl raises InvalidCastException on empty or non-numeric text, so each amount and
            ' rate box must hold a number before the click, or the row is not saved.
            drAjouterDonnées("DET_MONTANT_HTVA") = CDbl(txtMntHTVA.Text)
            drAjouterDonnées("DET_FODEC_TAUX") = CDbl(txtTauxFODEC.Text)
            drAjouterDonnées("DET_FODEC_MNT") = CDbl(txtMntFODEC.Text)
            drAjouterDonnées("DET_DC_TAUX") = CDbl(txtTauxDC.Text)
            drAjouterDonnées("DET_DC_MNT") = CDbl(txtMntDC.Text)
            drAjouterDonnées("DET_TVA_TAUX") = CDbl(txtTauxTVA.Text)
            drAjouterDonnées("DET_TVA_MNT") = CDbl(txtMntTVA.Text)
            AJOUTER_ENREGISTREMENT_A_DATASET(drAjouterDonnées, dtsValider, dtaValider, My.Settings.lblPathMDB, MATABLE)

            'AFFICHAGE AU DATAGRIDVIEW
            DTS04 = DTS(My.Settings.lblPathMDB, MATABLE, "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM)
            With dtgvDétails
                .AutoGenerateColumns = True
                .DataSource = DTS04
                .DataMember = MATABLE
            End With

            ' Example: "000012" gives CDbl 12, plus 1 is 13, "000000" & "13" is "00000013", and
            ' Right(…, 6) gives "000013". Only the last six digits are kept.
            txtNumOrdre.Text = Microsoft.VisualBasic.Right("000000" & CStr(CDbl(txtNumOrdre.Text) + 1), 6)

            'RENVOIE LE CURSEUR SUR LA DERNIERE LIGNE DU DATAGRIDVIEW
            Me.dtgvDétails.Rows(dtgvDétails.Rows.Count - 1).Selected = True
            dtgvDétails.FirstDisplayedScrollingRowIndex = Me.dtgvDétails.Rows.Count - 1


        ElseIf btnValider.Text = "&Modifier" Then
            ' Loads only the row whose keys match the form and whose order number equals the box's
            ' text. The record edited is therefore the one whose number is typed, and with no
            ' match Rows(0) raises an IndexOutOfRangeException.
            Dim dtsValider As DataSet = DTS(My.Settings.lblPathMDB, MATABLE, "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM, "DET_NUM_ORDRE", "=", txtNumOrdre.Text)
            Dim dtaValider As DataTable = dtsValider.Tables(MATABLE)
            Dim drModifierDonnées As DataRow
            drModifierDonnées = dtsValider.Tables(MATABLE).Rows(0)

            ' Every column is rewritten from the form, keys included, with the same mapping as the
            ' add branch.
            drModifierDonnées("DET_DOSSIER") = My.Settings.lblCodeDossier
            drModifierDonnées("DET_EXERCICE") = My.Settings.lblExercice_En_Cours
            drModifierDonnées("DET_ANNEXE") = "SUS"
            drModifierDonnées("DET_TRIMESTRE") = TRIMESTRE_FRM
            drModifierDonnées("DET_NUM_ORDRE") = txtNumOrdre.Text
            drModifierDonnées("DET_FACTURE_NUM") = txtNumFact.Text
            drModifierDonnées("DET_FACTURE_DATE") = dtpDateFacture.Value
            drModifierDonnées("DET_IDENT_TYPE") = TYPE_IDENT
            drModifierDonnées("DET_IDENT_NUM") = txtBenefIdentifiant.Text
            drModifierDonnées("DET_IDENT_CLEF") = Me.cmbBenefClef.Text
            drModifierDonnées("DET_IDENT_TVA") = Me.cmbBenefTVA.Text
            drModifierDonnées("DET_IDENT_CAT") = Me.cmbBenefCatégorie.Text
            drModifierDonnées("DET_IDENT_ETAB") = "000"
            drModifierDonnées("DET_RAISON") = txtBenefRaison.Text
            drModifierDonnées("DET_ADRESSE") = txtBenefAdresse.Text
            drModifierDonnées("DET_AUTORISATION_NUM") = Me.txtNumAutoris.Text
            drModifierDonnées("DET_AUTORISATION_DATE") = Me.dtpDateAutoris.Value
            drModifierDonnées("DET_MONTANT_HTVA") = CDbl(txtMntHTVA.Text)
            drModifierDonnées("DET_FODEC_TAUX") = CDbl(txtTauxFODEC.Text)
            drModifierDonnées("DET_FODEC_MNT") = CDbl(txtMntFODEC.Text)
            drModifierDonnées("DET_DC_TAUX") = CDbl(txtTauxDC.Text)
            drModifierDonnées("DET_DC_MNT") = CDbl(txtMntDC.Text)
            drModifierDonnées("DET_TVA_TAUX") = CDbl(txtTauxTVA.Text)
            drModifierDonnées("DET_TVA_MNT") = CDbl(txtMntTVA.Text)
            MODIFIER_ENREGISTREMENT_A_DATASET(drModifierDonnées, dtsValider, dtaValider, My.Settings.lblPathMDB, MATABLE)

            'AFFICHAGE AU DATAGRIDVIEW
            DTS04 = DTS(My.Settings.lblPathMDB, MATABLE, "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM)
            With dtgvDétails
                .AutoGenerateColumns = True
                .DataSource = DTS04
                .DataMember = MATABLE
            End With

            Dim lgnnum As Integer = -1 'ligne actuelle
            Dim TROUVEE As Boolean = False
            Do
                lgnnum += 1
                If dtgvDétails.Item(4, lgnnum).Value = Me.txtNumOrdre.Text Then
                    TROUVEE = True
                End If
            Loop Until TROUVEE = True Or lgnnum = Me.dtgvDétails.Rows.Count - 1
            Me.dtgvDétails.Rows(lgnnum).Selected = True
            dtgvDétails.FirstDisplayedScrollingRowIndex = lgnnum

            'INCREMENTE LE NUM ORDRE
            txtNumOrdre.Text = Microsoft.VisualBasic.Right("000000" & dtgvDétails.Item(4, dtgvDétails.Rows.Count - 1).Value + 1, 6)
        End If

    End Sub

#Region "CONTROLES DE SAISIE"

#Region "CONTROLES BENEFICAIRE"
    Private Sub txtBenefRaison_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenefRaison.GotFocus
        ' While the name box has focus, Enter activates btnRechercheBenef. LostFocus below gives
        ' Enter back to btnValider.
        Me.AcceptButton = btnRechercheBenef
    End Sub

    Private Sub txtBenefRaison_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBenefRaison.KeyDown
        ' F9 in the name box opens the beneficiary search as well.
        If e.KeyCode = Windows.Forms.Keys.F9 Then LANCER_FORMULAIRE_RECHERCHE_BENEF()
    End Sub

    Private Sub txtBenefRaison_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBenefRaison.KeyPress
        Call SAISIE_ALPHANUM(sender, e, txtBenefRaison)
    End Sub

    Private Sub txtBenefRaison_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenefRaison.Leave
        ' Rewriting the text on Leave raises TextChanged, so the record's validity is recomputed
        ' with the converted name.
        txtBenefRaison.Text = CONVERTIR_ALPHANUMERIQUE_ASCII(txtBenefRaison.Text)
    End Sub

    Private Sub txtBenefRaison_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenefRaison.LostFocus
        Me.AcceptButton = btnValider
    End Sub

    Private Sub txtBenefRaison_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBenefRaison.TextChanged
        ' Any edit of the name recomputes whole-record validity.
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    Private Sub txtBenefAdresse_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBenefAdresse.KeyPress
        Call SAISIE_ALPHANUM(sender, e, txtBenefAdresse)
    End Sub

    Private Sub txtBenefAdresse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBenefAdresse.TextChanged
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    Private Sub txtBenefAdresse_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBenefAdresse.Validating
        ' The address is converted on Validating, while the name is converted on Leave.
        txtBenefAdresse.Text = CONVERTIR_ALPHANUMERIQUE_ASCII(txtBenefAdresse.Text)
    End Sub

    Private Sub cmbBenefTypeIdentifiant_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBenefTypeIdentifiant.SelectedIndexChanged
        ' The item is compared by its display text. The code 1 to 4 put in TYPE_IDENT is what
        ' btnValider_Click writes to DET_IDENT_TYPE.
        Select Case cmbBenefTypeIdentifiant.SelectedItem
            Case "Mat. Fiscal"
                TYPE_IDENT = 1
                ' Clearing the three combos raises their SelectedIndexChanged handlers, which
                ' revalidate before this handler reaches its own check.
                cmbBenefClef.SelectedIndex = -1
                cmbBenefTVA.SelectedIndex = -1
                cmbBenefCatégorie.SelectedIndex = -1
                txtBenefEtab.Text = "000"
                cmbBenefClef.Visible = True
                cmbBenefTVA.Visible = True
                cmbBenefCatégorie.Visible = True
                txtBenefEtab.Visible = True
                ' MaxLength limits typing only, not text already present, so Left trims it. For
                ' example "12345678" becomes "1234567".
                txtBenefIdentifiant.MaxLength = 7
                txtBenefIdentifiant.Text = Microsoft.VisualBasic.Left(txtBenefIdentifiant.Text, txtBenefIdentifiant.MaxLength)
            Case "C.I.N"
                TYPE_IDENT = 2
                cmbBenefClef.SelectedIndex = -1
                cmbBenefTVA.SelectedIndex = -1
                cmbBenefCatégorie.SelectedIndex = -1
                ' For C.I.N the establishment box is emptied and the extra fields hidden. The
                ' length rises to 8 with no trimming needed.
                txtBenefEtab.Text = ""
                cmbBenefClef.Visible = False
                cmbBenefTVA.Visible = False
                cmbBenefCatégorie.Visible = False
                txtBenefEtab.Visible = False
                txtBenefIdentifiant.MaxLength = 8
            Case "N° Passeport"
                TYPE_IDENT = 3
                ' Passport and "Autre" only hide the extra fields and keep their selections and
                ' the establishment text as they were.
                cmbBenefClef.Visible = False
                cmbBenefTVA.Visible = False
                cmbBenefCatégorie.Visible = False
                txtBenefEtab.Visible = False
                txtBenefIdentifiant.MaxLength = 8
            Case "Autre"
                TYPE_IDENT = 4
                cmbBenefClef.Visible = False
                cmbBenefTVA.Visible = False
                cmbBenefCatégorie.Visible = False
                txtBenefEtab.Visible = False
                txtBenefIdentifiant.MaxLength = 8
        End Select

        'VITAL POUR CONTROLER LA VALIDITE DE SAISIE DU BENEFICAIRE LORSQU'ON CHANGE LE TYPE D'IDENTIFIANT
        '****************************************************************************************
        If Me.cmbBenefTypeIdentifiant.SelectedItem = "Mat. Fiscal" Then
            ' Prefixing "0" lets an empty identifier convert to 0 instead of failing CDbl. For
            ' example, "" becomes "0" (0) and "1234567" becomes "01234567" (1234567). Text that
            ' is not a number, such as letters kept from a passport, is simply invalid.
            IDENT_VALIDE = IsNumeric("0" & Me.txtBenefIdentifiant.Text) AndAlso MATRICULE_TRUE_FALSE(CDbl("0" & Me.txtBenefIdentifiant.Text), Me.cmbBenefClef.Text)
            ' Not IDENT_VALIDE = False reads as Not (IDENT_VALIDE = False). The matricule must
            ' pass and both TVA and category must be chosen; unlike the handlers below, this one
            ' does not test the establishment box.
            If Not IDENT_VALIDE = False And Me.cmbBenefTVA.Text <> "" And Me.cmbBenefCatégorie.Text <> "" Then
                IDENT_VALIDE = True
            Else
                IDENT_VALIDE = False
            End If
        Else
            ' For every other type, including no selection, any non-empty identifier counts as
            ' valid.
            If Me.txtBenefIdentifiant.Text <> "" Then
                IDENT_VALIDE = True
            Else
                IDENT_VALIDE = False
            End If
        End If
        ' The two pictures always show opposite states of the same flag.
        Me.picBénéficiairesGood.Visible = IDENT_VALIDE
        Me.picBénéficiaireError.Visible = Not IDENT_VALIDE
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    Private Sub txtBenefIdentifiant_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBenefIdentifiant.KeyPress
        ' Fiscal matricule and C.I.N get numeric keystroke filtering; every other type, including
        ' none selected, gets alphanumeric filtering.
        If Me.cmbBenefTypeIdentifiant.Text = "Mat. Fiscal" Or Me.cmbBenefTypeIdentifiant.Text = "C.I.N" Then
            'SAISIE NUMERIQUE POUR MATRICULE DONT CIN
            Call SAISIE_DOUBLE(sender, e, txtBenefIdentifiant)
        Else
            'SAISIE ALPHANUMERIQUE POUR 'AUTRE' ET 'PASSEPORT'
            Call SAISIE_ALPHANUM(sender, e, txtBenefIdentifiant)
        End If
    End Sub

    Private Sub txtBenefIdentifiant_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenefIdentifiant.TextChanged
        ' Unlike the handler above, no selection falls into Case Else here and makes the
        ' identifier invalid.
        Select Case cmbBenefTypeIdentifiant.Text
            Case "Mat. Fiscal"
                IDENT_VALIDE = IsNumeric("0" & Me.txtBenefIdentifiant.Text) AndAlso MATRICULE_TRUE_FALSE(CDbl("0" & Me.txtBenefIdentifiant.Text), Me.cmbBenefClef.Text)
                ' This adds an establishment test to the matricule check: the text must parse as a
                ' number and be exactly three characters, so "000" passes and "12" fails. And, not
                ' AndAlso, evaluates every operand.
                If Not IDENT_VALIDE = False And Me.cmbBenefTVA.Text <> "" And Me.cmbBenefCatégorie.Text <> "" And Double.TryParse(Me.txtBenefEtab.Text, 0.0) And Len(txtBenefEtab.Text) = 3 Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case "C.I.N", "N° Passeport", "Autre"
                If Me.txtBenefIdentifiant.Text <> "" Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case Else
                IDENT_VALIDE = False
        End Select
        Me.picBénéficiairesGood.Visible = IDENT_VALIDE
        Me.picBénéficiaireError.Visible = Not IDENT_VALIDE
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    Private Sub cmbBenefClef_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBenefClef.SelectedIndexChanged
        ' These handlers switch on SelectedIndex instead of text. Index 0 gets the fiscal
        ' matricule check and 1 to 3 the non-empty test, which relies on the list holding its
        ' items in the order of the text cases above. Index -1 is invalid.
        Select Case cmbBenefTypeIdentifiant.SelectedIndex
            Case 0
                IDENT_VALIDE = IsNumeric("0" & Me.txtBenefIdentifiant.Text) AndAlso MATRICULE_TRUE_FALSE(CDbl("0" & Me.txtBenefIdentifiant.Text), Me.cmbBenefClef.Text)
                If Not IDENT_VALIDE = False And Me.cmbBenefTVA.Text <> "" And Me.cmbBenefCatégorie.Text <> "" And Double.TryParse(Me.txtBenefEtab.Text, 0.0) And Len(txtBenefEtab.Text) = 3 Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case 1, 2, 3
                If Me.txtBenefIdentifiant.Text <> "" Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case Else
                IDENT_VALIDE = False
        End Select
        Me.picBénéficiairesGood.Visible = IDENT_VALIDE
        Me.picBénéficiaireError.Visible = Not IDENT_VALIDE
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()

    End Sub

    ''' <summary>
    ''' Same check as the key handler, rerun because the TVA selection is one of the fiscal
    ''' matricule's conditions.
    ''' </summary>
    Private Sub cmbBenefTVA_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBenefTVA.SelectedIndexChanged
        Select Case cmbBenefTypeIdentifiant.SelectedIndex
            Case 0
                IDENT_VALIDE = IsNumeric("0" & Me.txtBenefIdentifiant.Text) AndAlso MATRICULE_TRUE_FALSE(CDbl("0" & Me.txtBenefIdentifiant.Text), Me.cmbBenefClef.Text)
                If Not IDENT_VALIDE = False And Me.cmbBenefTVA.Text <> "" And Me.cmbBenefCatégorie.Text <> "" And Double.TryParse(Me.txtBenefEtab.Text, 0.0) And Len(txtBenefEtab.Text) = 3 Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case 1, 2, 3
                If Me.txtBenefIdentifiant.Text <> "" Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case Else
                IDENT_VALIDE = False
        End Select
        Me.picBénéficiairesGood.Visible = IDENT_VALIDE
        Me.picBénéficiaireError.Visible = Not IDENT_VALIDE
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    ''' <summary>
    ''' Same check again, rerun because the category selection is also required for a fiscal
    ''' matricule.
    ''' </summary>
    Private Sub cmbBenefCatégorie_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBenefCatégorie.SelectedIndexChanged
        Select Case cmbBenefTypeIdentifiant.SelectedIndex
            Case 0
                IDENT_VALIDE = IsNumeric("0" & Me.txtBenefIdentifiant.Text) AndAlso MATRICULE_TRUE_FALSE(CDbl("0" & Me.txtBenefIdentifiant.Text), Me.cmbBenefClef.Text)
                If Not IDENT_VALIDE = False And Me.cmbBenefTVA.Text <> "" And Me.cmbBenefCatégorie.Text <> "" And Double.TryParse(Me.txtBenefEtab.Text, 0.0) And Len(txtBenefEtab.Text) = 3 Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case 1, 2, 3
                If Me.txtBenefIdentifiant.Text <> "" Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case Else
                IDENT_VALIDE = False
        End Select
        Me.picBénéficiairesGood.Visible = IDENT_VALIDE
        Me.picBénéficiaireError.Visible = Not IDENT_VALIDE
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    ''' <summary>
    ''' Rerun when the establishment code changes, including when the type handler resets it to
    ''' "000" or empties it.
    ''' </summary>
    Private Sub txtBenefEtab_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenefEtab.TextChanged
        Select Case cmbBenefTypeIdentifiant.SelectedIndex
            Case 0
                IDENT_VALIDE = IsNumeric("0" & Me.txtBenefIdentifiant.Text) AndAlso MATRICULE_TRUE_FALSE(CDbl("0" & Me.txtBenefIdentifiant.Text), Me.cmbBenefClef.Text)
                If Not IDENT_VALIDE = False And Me.cmbBenefTVA.Text <> "" And Me.cmbBenefCatégorie.Text <> "" And Double.TryParse(Me.txtBenefEtab.Text, 0.0) And Len(txtBenefEtab.Text) = 3 Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case 1, 2, 3
                If Me.txtBenefIdentifiant.Text <> "" Then
                    IDENT_VALIDE = True
                Else
                    IDENT_VALIDE = False
                End If
            Case Else
                IDENT_VALIDE = False
        End Select
        Me.picBénéficiairesGood.Visible = IDENT_VALIDE
        Me.picBénéficiaireError.Visible = Not IDENT_VALIDE
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub
#End Region

#Region "CONTROLES MONTANTANS"
    Private Sub txtMntHTVA_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMntHTVA.KeyPress
        ' HTVA uses SAISIE_DOUBLE_NEGATIF, while the other amount and rate boxes use
        ' SAISIE_DOUBLE.
        Call SAISIE_DOUBLE_NEGATIF(sender, e, txtMntHTVA)
    End Sub

    Private Sub txtMntHTVA_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMntHTVA.Leave
        ' Amounts are formatted with 3 decimals, the same as the "0.000" format of the computed
        ' amounts; rates use 2.
        Call FORMATAGE_MONETAIRE_SANS_ESPACES(txtMntHTVA, 3)
    End Sub

    Private Sub txtMntHTVA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMntHTVA.TextChanged
        ' The handlers are called directly with Nothing, which their bodies do not use. FODEC goes
        ' first because the DC base includes the FODEC amount. Through the nested calls, one HTVA
        ' change runs the DC handler twice and the TVA handler four times.
        Call txtTauxFODEC_TextChanged(Nothing, Nothing)
        Call txtTauxDC_TextChanged(Nothing, Nothing)
        Call txtTauxTVA_TextChanged(Nothing, Nothing)

        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    Private Sub txtMntDC_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMntDC.KeyPress
        Call SAISIE_DOUBLE(sender, e, txtMntDC)
    End Sub

    Private Sub txtMntDC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMntDC.Leave
        Call FORMATAGE_MONETAIRE_SANS_ESPACES(txtMntDC, 3)
    End Sub

    Private Sub txtMntDC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMntDC.TextChanged
        ' A typed or computed DC amount only triggers the record check; nothing else depends on it
        ' here.
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    Private Sub txtMntFODEC_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMntFODEC.KeyPress
        Call SAISIE_DOUBLE(sender, e, txtMntFODEC)
    End Sub

    Private Sub txtMntFODEC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMntFODEC.Leave
        Call FORMATAGE_MONETAIRE_SANS_ESPACES(txtMntFODEC, 3)
    End Sub

    Private Sub txtMntFODEC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMntFODEC.TextChanged
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    Private Sub txtMntTVA_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMntTVA.KeyPress
        Call SAISIE_DOUBLE(sender, e, txtMntTVA)
    End Sub

    Private Sub txtMntTVA_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMntTVA.Leave
        Call FORMATAGE_MONETAIRE_SANS_ESPACES(txtMntTVA, 3)
    End Sub

    Private Sub txtMntTVA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMntTVA.TextChanged
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub
#End Region

#Region "CONTROLES TAUX"
    Private Sub txtTauxFODEC_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTauxFODEC.KeyPress
        Call SAISIE_DOUBLE(sender, e, txtTauxFODEC)
    End Sub

    Private Sub txtTauxFODEC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTauxFODEC.Leave
        ' Rates are formatted with 2 decimals when the box is left.
        Call FORMATAGE_MONETAIRE_SANS_ESPACES(Me.txtTauxFODEC, 2)
    End Sub

    Private Sub txtTauxFODEC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTauxFODEC.TextChanged
        If Double.TryParse(txtMntHTVA.Text, 0.0) And Double.TryParse(txtTauxFODEC.Text, 0.0) Then
            ' Example: HTVA 1000 and rate 1 give 1000 * 1 / 100 = 10, shown as "10.000". If either
            ' box does not parse, the FODEC amount keeps its previous text.
            txtMntFODEC.Text = Format(CDbl(txtMntHTVA.Text) * CDbl(txtTauxFODEC.Text) / 100, "0.000")
        End If
        ' Setting txtMntFODEC above only runs that box's record check, so DC and TVA are refreshed
        ' here explicitly.
        Call txtTauxDC_TextChanged(Nothing, Nothing)
        Call txtTauxTVA_TextChanged(Nothing, Nothing)

        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    Private Sub txtTauxDC_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTauxDC.KeyPress
        Call SAISIE_DOUBLE(sender, e, txtTauxDC)
    End Sub

    Private Sub txtTauxDC_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTauxDC.Leave
        Call FORMATAGE_MONETAIRE_SANS_ESPACES(Me.txtTauxDC, 2)
    End Sub

    Private Sub txtTauxDC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTauxDC.TextChanged
        ' Example: HTVA 1000, FODEC 10 and rate 1.5 give (1000 + 10) * 1.5 / 100 = 15.15, shown as
        ' "15.150".
        If Double.TryParse(txtMntHTVA.Text, 0.0) And Double.TryParse(txtTauxDC.Text, 0.0) And Double.TryParse(txtMntFODEC.Text, 0.0) Then
            ' The DC base is the HTVA amount plus the FODEC amount; it is computed only when all
            ' three boxes hold a number.
            txtMntDC.Text = Format((CDbl(txtMntHTVA.Text) + CDbl(txtMntFODEC.Text)) * CDbl(txtTauxDC.Text) / 100, "0.000")
        End If
        ' The TVA handler runs after DC so it sees the DC amount just written.
        Call txtTauxTVA_TextChanged(Nothing, Nothing)

        ' The record check runs last, after every dependent amount has been updated.
        Call VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

#End Region

#End Region

End Class
