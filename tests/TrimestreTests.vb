Imports ZalneTra

''' <summary>
''' Drives the quarter input window for T2: entering a beneficiary and amounts, the computed FODEC,
''' D.C and TVA amounts, when saving is allowed, editing, deleting, beneficiary search and the text
''' menu. NUnit runs the base class SetUp first, so each test opens the window from the menu after a
''' clean start. Saisir and Valider are the entry and save steps most tests repeat.
''' </summary>
<TestFixture>
Public Class TrimestreTests
    Inherits TestsDeFenetres

    Private Trimestre As frmSaisieTrimestre

    <SetUp>
    Public Sub OuvrirLeTrimestre()
        Trimestre = OuvrirTrimestre(Demarrer(), "T2")
    End Sub

    ' Types a beneficiary and the amounts as a user does: type first, then the other boxes.
    Private Sub Saisir(ByVal TYPE As String, ByVal IDENT As String, ByVal CLEF As String, ByVal RAISON As String, Optional ByVal HTVA As String = "1000")
        With Trimestre
            ' The type change takes effect before the identifier is typed. For a fiscal number the
            ' key, TVA code, category and establishment boxes are filled too.
            .cmbBenefTypeIdentifiant.SelectedItem = TYPE
            .txtBenefIdentifiant.Text = IDENT
            If TYPE = "Mat. Fiscal" Then
                .cmbBenefClef.Text = CLEF : .cmbBenefTVA.Text = "A" : .cmbBenefCatégorie.Text = "M" : .txtBenefEtab.Text = "000"
            End If
            .txtBenefRaison.Text = RAISON
            .txtBenefAdresse.Text = "RUE DE TUNIS"
            .txtNumFact.Text = "F-" & RAISON
            .txtNumAutoris.Text = "AUT-1"
            ' With 1000 and rates of 1, 2 and 19, the window computes FODEC 10, D.C 2% of 1010 =
            ' 20.2, and TVA 19% of 1030.2 = 195.738.
            .txtMntHTVA.Text = HTVA
            .txtTauxFODEC.Text = "1"
            .txtTauxDC.Text = "2"
            .txtTauxTVA.Text = "19"
        End With
    End Sub

    Private Sub Valider()
        Trimestre.btnValider.PerformClick()
        ' DoEvents lets the work queued by the save finish before the assertions.
        Application.DoEvents()
    End Sub

    <Test>
    Public Sub AjouterUneLigneCalculeLesMontantsEtLEnregistre()
        Saisir("Mat. Fiscal", "1282182", "W", "CLIENT MF")

        Assert.AreEqual("10,000", Trimestre.txtMntFODEC.Text)
        Assert.AreEqual("20,200", Trimestre.txtMntDC.Text)
        Assert.AreEqual("195,738", Trimestre.txtMntTVA.Text)
        Assert.IsTrue(Trimestre.picBénéficiairesGood.Visible)
        Assert.IsTrue(Trimestre.btnValider.Enabled)
        Valider()

        Assert.AreEqual(1, Trimestre.dtgvDétails.Rows.Count)
        ' Columns 8 and 9 hold the fiscal number and its key, and column 23 the TVA amount.
        Assert.AreEqual("1282182", Trimestre.dtgvDétails.Item(8, 0).Value)
        Assert.AreEqual("W", Trimestre.dtgvDétails.Item(9, 0).Value)
        Assert.AreEqual(195.738, Trimestre.dtgvDétails.Item(23, 0).Value, 0.0001)
        Assert.AreEqual("000002", Trimestre.txtNumOrdre.Text)
        Assert.AreEqual("&Ajouter", Trimestre.btnValider.Text)
    End Sub

    <Test>
    Public Sub UnTauxModifieRecalculeFodecPuisDcPuisTva()
        Saisir("C.I.N", "01234567", "", "CLIENT CIN")
        ' At a 2% FODEC rate the chain recomputes: FODEC 20, D.C 2% of 1020 = 20.4, TVA 19% of
        ' 1040.4 = 197.676.
        Trimestre.txtTauxFODEC.Text = "2"

        Assert.AreEqual("20,000", Trimestre.txtMntFODEC.Text)
        Assert.AreEqual("20,400", Trimestre.txtMntDC.Text)
        Assert.AreEqual("197,676", Trimestre.txtMntTVA.Text)

        ' A blank amount stops the chain at that step. TVA keeps its old value, saving is
        ' disabled, and a blank FODEC likewise leaves D.C blank.
        Trimestre.txtMntDC.Text = ""
        Trimestre.txtTauxTVA.Text = "18"
        Assert.AreEqual("197,676", Trimestre.txtMntTVA.Text, "pas de calcul sur un montant D.C vide")
        Assert.IsFalse(Trimestre.btnValider.Enabled)
        Trimestre.txtMntFODEC.Text = ""
        Trimestre.txtTauxDC.Text = "3"
        Assert.AreEqual("", Trimestre.txtMntDC.Text, "pas de calcul sur un montant FODEC vide")
    End Sub

    <Test>
    Public Sub LEnregistrementResteFermeTantQuUneSaisieManque()
        Saisir("C.I.N", "01234567", "", "CLIENT CIN")
        Assert.IsTrue(Trimestre.btnValider.Enabled)

        ' An empty TVA rate or an empty address is enough to disable saving.
        Trimestre.txtTauxTVA.Text = ""
        Assert.IsFalse(Trimestre.btnValider.Enabled, "taux TVA vide")
        Trimestre.txtTauxTVA.Text = "19"
        Trimestre.txtBenefAdresse.Text = ""
        Assert.IsFalse(Trimestre.btnValider.Enabled, "adresse vide")
    End Sub

    <Test>
    Public Sub UneClefFausseMontreLErreurEtDemandeAvantDEnregistrer()
        Saisir("Mat. Fiscal", "1282182", "X", "CLIENT FAUX")
        Assert.IsTrue(Trimestre.picBénéficiaireError.Visible)
        Assert.IsFalse(Trimestre.picBénéficiairesGood.Visible)

        ' Key X fails the check, so saving asks first: No stores nothing, Yes stores the line.
        RepondreAuxMessages(DialogResult.No)
        Valider()
        Assert.AreEqual(1, Messages.Count)
        StringAssert.Contains("identifiant est erroné", Messages(0))
        Assert.AreEqual(0, Trimestre.dtgvDétails.Rows.Count)

        RepondreAuxMessages(DialogResult.Yes)
        Valider()
        Assert.AreEqual(1, Trimestre.dtgvDétails.Rows.Count)

        ' Switching the type back to fiscal number rechecks the identifier typed for the passport.
        Trimestre.cmbBenefTypeIdentifiant.SelectedItem = "N° Passeport"
        Trimestre.txtBenefIdentifiant.Text = "AB12345"
        Trimestre.cmbBenefTypeIdentifiant.SelectedItem = "Mat. Fiscal"
        Assert.IsTrue(Trimestre.picBénéficiaireError.Visible, "des lettres ne font pas un M.F")
    End Sub

    <Test>
    Public Sub ModifierUneLigneLaReecritEtLaSelectionne()
        Saisir("C.I.N", "01234567", "", "PREMIER")
        Valider()
        Saisir("C.I.N", "07654321", "", "SECOND")
        Valider()

        ' Making a cell of row 0 current gives the edit item its row; the item loads the line and
        ' switches the button to Modifier.
        Trimestre.dtgvDétails.CurrentCell = Trimestre.dtgvDétails.Item(4, 0)
        Trimestre.cntxtGEditer.PerformClick()
        Assert.AreEqual("000001", Trimestre.txtNumOrdre.Text)
        Assert.AreEqual("&Modifier", Trimestre.btnValider.Text)
        Assert.AreEqual("PREMIER", Trimestre.txtBenefRaison.Text)
        Trimestre.txtMntHTVA.Text = "2000"
        ' The save rewrites row 0 in place: column 17 holds the new amount, the count stays 2, and
        ' the row is selected.
        Valider()

        Assert.AreEqual(2000.0, Trimestre.dtgvDétails.Item(17, 0).Value)
        Assert.IsTrue(Trimestre.dtgvDétails.Rows(0).Selected, "la ligne modifiée est sélectionnée")
        Assert.AreEqual(2, Trimestre.dtgvDétails.Rows.Count)
    End Sub

    <Test>
    Public Sub SaisirSonNumeroDOrdreChargeLaLigne()
        Saisir("C.I.N", "01234567", "", "PREMIER")
        Valider()

        ' Typing an existing order number loads its line as the edit item does, with the amount
        ' shown to three decimals.
        Trimestre.txtNumOrdre.Text = "000001"

        Assert.AreEqual("&Modifier", Trimestre.btnValider.Text)
        Assert.AreEqual("01234567", Trimestre.txtBenefIdentifiant.Text)
        Assert.AreEqual("1000,000", Trimestre.txtMntHTVA.Text)

        AjouterLigne("T2", "000002", "SANS ADRESSE")
        Dim ds = ConnexionBDD.DTS(Reglages.lblPathMDB, "_003_DETAILS_ANNEXES", "DET_NUM_ORDRE", "=", "000002")
        ds.Tables(0).Rows(0)("DET_ADRESSE") = DBNull.Value
        ConnexionBDD.MODIFIER_ENREGISTREMENT_A_DATASET(Nothing, ds, ds.Tables(0), Reglages.lblPathMDB, "_003_DETAILS_ANNEXES")
        Trimestre.txtNumOrdre.Text = "000002"
        Assert.AreEqual("SANS ADRESSE", Trimestre.txtBenefRaison.Text)
        Assert.AreEqual("", Trimestre.txtBenefAdresse.Text, "pas l'adresse de la ligne précédente")
        Assert.IsFalse(Trimestre.btnValider.Enabled)
    End Sub

    <Test>
    Public Sub SupprimerDemandeConfirmation()
        Saisir("C.I.N", "01234567", "", "PREMIER")
        Valider()
        Saisir("C.I.N", "07654321", "", "SECOND")
        Valider()
        Trimestre.dtgvDétails.ClearSelection()
        Trimestre.dtgvDétails.Rows(0).Selected = True

        ' No keeps both lines. Yes deletes the selected one, leaving SECOND, and the next proposal
        ' is one past its 000002.
        RepondreAuxMessages(DialogResult.No)
        Trimestre.cntxtGSupprimer.PerformClick()
        Assert.AreEqual(2, Trimestre.dtgvDétails.Rows.Count)

        Trimestre.dtgvDétails.Rows(0).Selected = True
        RepondreAuxMessages(DialogResult.Yes)
        Trimestre.cntxtGSupprimer.PerformClick()
        Assert.AreEqual(1, Trimestre.dtgvDétails.Rows.Count)
        Assert.AreEqual("SECOND", Trimestre.dtgvDétails.Item(13, 0).Value)
        Assert.AreEqual("000003", Trimestre.txtNumOrdre.Text)
    End Sub

    <Test>
    Public Sub AnnulerReproposeLeNumeroPuisQuitterFerme()
        Saisir("C.I.N", "01234567", "", "PREMIER")
        Valider()
        Trimestre.txtNumOrdre.Text = "000001"
        Assert.AreEqual("&Annuler", Trimestre.btnAnnuler.Text)

        Trimestre.btnAnnuler.PerformClick()
        Assert.AreEqual("000002", Trimestre.txtNumOrdre.Text)
        Assert.AreEqual("&Quitter", Trimestre.btnAnnuler.Text)

        Trimestre.btnAnnuler.PerformClick()
        Application.DoEvents()
        Assert.IsTrue(Trimestre.IsDisposed)
    End Sub

    <Test>
    Public Sub RechercherUnBeneficiaireEtLeReprendre()
        Saisir("Mat. Fiscal", "1282182", "W", "SOCIETE ALPHA")
        Valider()
        Saisir("C.I.N", "07654321", "", "BETA SARL")
        Valider()

        Trimestre.txtBenefRaison.Text = "ALP"
        Trimestre.txtBenefRaison.Focus()
        ' OnKeyDown is protected, so reflection sends F9 to the name box, which opens the
        ' beneficiary list filtered by the typed text.
        Dim toucheF9 = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        toucheF9.Invoke(Trimestre.txtBenefRaison, {New KeyEventArgs(Keys.F9)})
        Application.DoEvents()

        Dim liste = Fenetres.frmListeRechercheBénéficiaire
        Assert.AreEqual("ALP", liste.txtFiltre.Text)
        Assert.AreEqual(1, liste.dtgvBénéficiaires.Rows.Count)
        liste.dtgvBénéficiaires.CurrentCell = liste.dtgvBénéficiaires.Item(0, 0)
        ' Enter on the current row closes the list and copies the beneficiary back: its identifier
        ' type, number and key, which then pass the check.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(liste.dtgvBénéficiaires, {New KeyEventArgs(Keys.Enter)})
        Application.DoEvents()

        Assert.IsTrue(liste.IsDisposed)
        Assert.AreEqual("SOCIETE ALPHA", Trimestre.txtBenefRaison.Text)
        Assert.AreEqual("Mat. Fiscal", Trimestre.cmbBenefTypeIdentifiant.Text)
        Assert.AreEqual("1282182", Trimestre.txtBenefIdentifiant.Text)
        Assert.AreEqual("W", Trimestre.cmbBenefClef.Text)
        Assert.IsTrue(Trimestre.picBénéficiairesGood.Visible)
    End Sub

    <Test>
    Public Sub LeMenuTexteEtLaSelectionDeToutesLesLignes()
        Trimestre.txtBenefRaison.Text = "ABC"
        Trimestre.txtBenefRaison.Focus()
        Application.DoEvents()
        ' The text items act on the focused box; the final copy replaces clipboard text set in
        ' between.
        Trimestre.SélectionnerToutToolStripMenuItem1.PerformClick()
        Assert.AreEqual("ABC", Trimestre.txtBenefRaison.SelectedText)
        Trimestre.CouperToolStripMenuItem.PerformClick()
        Assert.AreEqual("", Trimestre.txtBenefRaison.Text)
        Assert.AreEqual("ABC", Clipboard.GetText())
        Trimestre.CollerToolStripMenuItem.PerformClick()
        Assert.AreEqual("ABC", Trimestre.txtBenefRaison.Text)
        Trimestre.SélectionnerToutToolStripMenuItem1.PerformClick()
        Clipboard.SetText("autre")
        Trimestre.CopierToolStripMenuItem.PerformClick()
        Assert.AreEqual("ABC", Clipboard.GetText())

        Saisir("C.I.N", "01234567", "", "UN")
        Valider()
        Saisir("C.I.N", "07654321", "", "DEUX")
        Valider()
        ' This select-all item, not the text box's, selects every saved line of the grid.
        Trimestre.SélectionnerToutToolStripMenuItem.PerformClick()
        Assert.AreEqual(2, Trimestre.dtgvDétails.SelectedRows.Count)
    End Sub

    <Test>
    Public Sub LeFichierTexteEstRefuseSansEditionDefinitive()
        Saisir("C.I.N", "01234567", "", "PREMIER")
        Valider()

        ' Until a definitive edition exists, text generation shows one message and gives the save
        ' dialog no .TXT name.
        Trimestre.btnGénérerTexte.PerformClick()

        Assert.AreEqual(1, Messages.Count)
        StringAssert.Contains("version définitive", Messages(0))
        Assert.IsFalse(Trimestre.SaveFileDialog1.FileName.EndsWith(".TXT"), "aucun fichier proposé")
    End Sub

End Class
