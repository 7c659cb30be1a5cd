Imports ZalneTra

''' <summary>
''' Exercises the import window: pasting tab-separated lines, mapping columns through the grid's
''' context menus, auditing, filtering by verdict, and importing into the quarter and the database.
''' Each row's verdict is read from its fore colour (blue good, green a replaced value, red a
''' blocking error) and from the audit comment in the last column. Most tests open the window
''' through OuvrirImportDuT1, which first stores one line. The annex tests instead set ANNEXE on the
''' default instance and show it directly.
''' </summary>
<TestFixture>
Public Class ImportTests
    Inherits TestsDeFenetres

    ''' <summary>
    ''' The window under test. OuvrirImportDuT1 or the test itself sets it before any helper below
    ''' runs.
    ''' </summary>
    Private Import As frmImportExcel

    ''' <summary>
    ''' Sixteen fields in the order the model option names them: order, invoice number and date,
    ''' identifier type and identifier, name, address, authorisation number and date, the amount
    ''' before tax, then a rate and an amount each for FODEC, D.C and TVA. Decimals use commas. The
    ''' amounts chain: 1% of 1000 is 10, 2% of 1010 is 20,2, and 19% of 1030,2 is 195,738.
    ''' </summary>
    Private Const BONNE As String = "1" & vbTab & "F001" & vbTab & "15/02/2026" & vbTab & "2" & vbTab & "01234567" & vbTab & "CLIENT BON" & vbTab & "TUNIS" & vbTab & "AUT1" & vbTab & "10/01/2026" & vbTab & "1000" & vbTab & "1" & vbTab & "10" & vbTab & "2" & vbTab & "20,2" & vbTab & "19" & vbTab & "195,738"
    ''' <summary>
    ''' Differs from BONNE by an invoice date outside quarter T1, which the audit rejects.
    ''' </summary>
    Private Const HORS_TRIMESTRE As String = "2" & vbTab & "F002" & vbTab & "15/05/2026" & vbTab & "2" & vbTab & "01234567" & vbTab & "CLIENT MAI" & vbTab & "TUNIS" & vbTab & "AUT2" & vbTab & "10/01/2026" & vbTab & "1000" & vbTab & "1" & vbTab & "10" & vbTab & "2" & vbTab & "20,2" & vbTab & "19" & vbTab & "195,738"
    ''' <summary>
    ''' Identifier type 1 with the key X, which ReglesTests shows is not the check letter of
    ''' 1282182.
    ''' </summary>
    Private Const IDENT_FAUX As String = "3" & vbTab & "F003" & vbTab & "16/02/2026" & vbTab & "1" & vbTab & "1282182/X/A/M/000" & vbTab & "CLIENT MF" & vbTab & "TUNIS" & vbTab & "AUT3" & vbTab & "10/01/2026" & vbTab & "1000" & vbTab & "1" & vbTab & "10" & vbTab & "2" & vbTab & "20,2" & vbTab & "19" & vbTab & "195,738"
    ''' <summary>
    ''' The FODEC rate field is not a number.
    ''' </summary>
    Private Const FODEC_ILLISIBLE As String = "4" & vbTab & "F004" & vbTab & "17/02/2026" & vbTab & "2" & vbTab & "07654321" & vbTab & "CLIENT FODEC" & vbTab & "TUNIS" & vbTab & "AUT4" & vbTab & "10/01/2026" & vbTab & "1000" & vbTab & "abc" & vbTab & "10" & vbTab & "2" & vbTab & "20,2" & vbTab & "19" & vbTab & "195,738"

    ' Main window -> quarter T1 (holding order 000004) -> import button.
    Private Function OuvrirImportDuT1() As frmSaisieTrimestre
        Dim principal = Demarrer()
        ' Order 000004 exists before the quarter opens, so the quarter shows it and imported lines
        ' are numbered after it.
        AjouterLigne("T1", "000004", "DEJA LA")
        Dim trimestre = OuvrirTrimestre(principal, "T1")
        trimestre.btnImportDonnées.PerformClick()
        Application.DoEvents()
        ' The import button opens the default instance, and the field reads it only after DoEvents
        ' has let it show.
        Import = Fenetres.frmImportExcel
        Return trimestre
    End Function

    Private Sub Coller(ByVal ParamArray LIGNES() As String)
        ' Joins the lines with CRLF and ends with one too; the paste button reads the clipboard.
        Clipboard.SetText(String.Join(vbCrLf, LIGNES) & vbCrLf)
        Import.btnColler.PerformClick()
    End Sub

    ' Right-click on a column, then a choice of the column menu.
    Private Sub Affecter(ByVal COLONNE As Integer, ByVal ARTICLE As ToolStripItem)
        ' OnCellMouseEnter is protected, so reflection invokes it for row 0 of the column before
        ' the menu choice. The grid must therefore already hold a row.
        GetType(DataGridView).GetMethod("OnCellMouseEnter", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(Import.dtgvImportFromExcel, {New DataGridViewCellEventArgs(COLONNE, 0)})
        ARTICLE.PerformClick()
    End Sub

    ' A control of the window by its name (the designer's Friend members).
    Private Function Membre(ByVal NOM As String) As Object
        ' Designer controls are properties, so the lookup needs GetProperty with both public and
        ' non-public flags. An unknown name gives Nothing, and GetValue on it throws.
        Return GetType(frmImportExcel).GetProperty(NOM, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(Import)
    End Function

    Private Function Couleur(ByVal LIGNE As Integer) As Color
        Return Import.dtgvImportFromExcel.Rows(LIGNE).DefaultCellStyle.ForeColor
    End Function

    Private Function Commentaire(ByVal LIGNE As Integer) As String
        ' Concatenating with "" turns a null cell value into an empty string.
        Return Import.dtgvImportFromExcel.Item(Import.dtgvImportFromExcel.ColumnCount - 1, LIGNE).Value & ""
    End Function

    Private Function Visibles() As Integer
        Return Import.dtgvImportFromExcel.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Visible)
    End Function

    Private Function Journal() As String
        ' The import writes its log to JI.txt under the user's application data folder. Reading it
        ' throws if no import has run.
        Return IO.File.ReadAllText(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Quanelor Consult", "Quanelor Vte Susp", "JI.txt"))
    End Function

    <Test>
    Public Sub CollerAppliquerLeModeleEtAuditer()
        OuvrirImportDuT1()
        Coller(BONNE, HORS_TRIMESTRE, IDENT_FAUX, FODEC_ILLISIBLE)
        ' Four lines give four rows and sixteen columns, one per field.
        Assert.AreEqual(4, Import.dtgvImportFromExcel.Rows.Count)
        Assert.AreEqual(16, Import.dtgvImportFromExcel.ColumnCount)

        ' Checking the model option names the columns in BONNE's field order, from Num. Facture in
        ' column 1 to Mnt TVA in column 15.
        Import.chkModèleQuanelor.Checked = True
        Assert.AreEqual("Num. Facture", Import.dtgvImportFromExcel.Columns(1).HeaderText)
        Assert.AreEqual("Mnt TVA", Import.dtgvImportFromExcel.Columns(15).HeaderText)
        Import.btnAuditerLIgnes.PerformClick()

        Assert.AreEqual(Color.Blue, Couleur(0))
        Assert.AreEqual(Color.Red, Couleur(1))
        StringAssert.Contains("intervalle du trimestre", Commentaire(1))
        Assert.AreEqual(Color.Red, Couleur(2))
        StringAssert.Contains("structure d'un M.F", Commentaire(2))
        Assert.AreEqual(Color.Red, Couleur(3))
        StringAssert.Contains("Tx Fodec", Commentaire(3))
        ' The audit enables the import button even with red rows.
        ' FiltrerSupprimerLesRougesPuisImporter shows that the import then refuses.
        Assert.IsTrue(Import.btnImporterDonnées.Enabled)

        ' Column 8 is the authorisation date, and item 37 leaves it unassigned. The next audit
        ' stops on a missing mandatory column, and it is the only message so far.
        Affecter(8, Import.ToolStripMenuItem37)
        Import.btnAuditerLIgnes.PerformClick()
        StringAssert.Contains("doivent obligatoirement exister", Messages.Single, "la date d'autorisation est obligatoire")
    End Sub

    <Test>
    Public Sub FiltrerSupprimerLesRougesPuisImporter()
        Dim trimestre = OuvrirImportDuT1()
        Coller(BONNE, HORS_TRIMESTRE, IDENT_FAUX)
        Import.chkModèleQuanelor.Checked = True
        Import.btnAuditerLIgnes.PerformClick()

        ' With red rows present, the import stops on a blocking-errors message, and the quarter
        ' keeps only its existing line.
        Import.btnImporterDonnées.PerformClick()
        StringAssert.Contains("erreurs bloquantes", Messages.Last)
        Assert.AreEqual(1, trimestre.dtgvDétails.Rows.Count, "rien d'importé tant qu'une ligne est rouge")

        ' Filters on three rows: non-blocking shows 0 (no green row), outside blocking errors
        ' shows 1 (the blue one), all shows 3, and blocking errors shows the 2 red ones.
        Import.optErreursNonBloquantes.Checked = True
        Assert.AreEqual(0, Visibles())
        Import.optHorsErreursBloquantes.Checked = True
        Assert.AreEqual(1, Visibles())
        Import.optToutes.Checked = True
        Assert.AreEqual(3, Visibles())
        Import.optErreursBloquantes.Checked = True
        Assert.AreEqual(2, Visibles())
        ' With the blocking filter on, select all and delete (answered Yes) leave only the blue
        ' F001 row once all rows show again.
        Import.cntxtSélectionnerTout.PerformClick()
        RepondreAuxMessages(DialogResult.Yes)
        Import.CntxtSupprimerSélection.PerformClick()
        Import.optToutes.Checked = True
        Assert.AreEqual(1, Import.dtgvImportFromExcel.Rows.Count)
        Assert.AreEqual("F001", Import.dtgvImportFromExcel.Item(1, 0).Value)

        Import.btnImporterDonnées.PerformClick()
        Application.DoEvents()

        StringAssert.Contains("terminée avec succès", Messages.Last)
        Assert.IsTrue(Import.IsDisposed)
        ' The imported line gets 000005, after the existing 000004, not the 1 pasted in its first
        ' column. The quarter then proposes 000006.
        Assert.AreEqual(2, trimestre.dtgvDétails.Rows.Count)
        Assert.AreEqual("000005", trimestre.dtgvDétails.Item(4, 1).Value)
        Assert.AreEqual("CLIENT BON", trimestre.dtgvDétails.Item(13, 1).Value)
        Assert.AreEqual("000006", trimestre.txtNumOrdre.Text)
        ' The log marks the start and counts one imported record and no automatic adaptation.
        Dim texte = Journal()
        StringAssert.Contains("DEBUT DE L'IMPORTATION", texte)
        StringAssert.Contains("NBRE D'ENREGISTREMENTS IMPORTEES : 00001", texte)
        StringAssert.Contains("NBRE D'ADAPTATIONS AUTOMATIQUES : 00000", texte)
    End Sub

    <Test>
    Public Sub UneErreurFataleNEnregistreAucuneLigne()
        OuvrirImportDuT1()
        Coller(BONNE, BONNE)
        Import.chkModèleQuanelor.Checked = True
        Import.btnAuditerLIgnes.PerformClick()
        ' Lines hidden by the filter are not audited again: lines pasted over them reach the import as they are.
        Import.optErreursBloquantes.Checked = True
        ' The second line's invoice day does not exist in its month, an error the skipped audit
        ' would have caught.
        Coller(BONNE, BONNE.Replace("15/02/2026", "31/02/2026"))

        Import.btnImporterDonnées.PerformClick()

        StringAssert.Contains("a échoué", Messages.Last)
        ' The whole import fails: even the valid first line is not stored, and only the line
        ' stored before opening remains.
        Assert.AreEqual(1, ConnexionBDD.DTS(Reglages.lblPathMDB, "_003_DETAILS_ANNEXES").Tables(0).Rows.Count, "seule la ligne déjà là")
    End Sub

    <Test>
    Public Sub UnTauxNonAffecteEstImporteAZeroEtCompteCommeAdaptation()
        Dim trimestre = OuvrirImportDuT1()
        Coller(BONNE)
        Import.chkModèleQuanelor.Checked = True
        ' Unassigning the FODEC rate column, column 10, renames its header "Non affectée".
        Affecter(10, Import.ToolStripMenuItem37)
        Assert.AreEqual("Non affectée", Import.dtgvImportFromExcel.Columns(10).HeaderText)

        ' No audit runs here, so the test enables the button by hand to import the line as mapped.
        Import.btnImporterDonnées.Enabled = True
        Import.btnImporterDonnées.PerformClick()

        ' The missing rate counts as one automatic adaptation, is logged as an invalid FODEC rate
        ' and is stored as 0. Row 1 of the quarter's data set holds it, row 0 being the existing
        ' line.
        StringAssert.Contains("NBRE D'ADAPTATIONS AUTOMATIQUES : 00001", Journal())
        StringAssert.Contains("TAUX FODEC INVALIDE", Journal())
        Assert.AreEqual(0.0, trimestre.DTS04.Tables(0).Rows(1)("DET_FODEC_TAUX"))
    End Sub

    <Test>
    Public Sub LeMenuDesColonnesAffecteColleVideEtSelectionne()
        OuvrirImportDuT1()
        Assert.AreSame(Import.CntxtMnuGrilleVSP, Import.dtgvImportFromExcel.ContextMenuStrip)
        ' No line break follows the last line.
        Clipboard.SetText(BONNE & vbCrLf & BONNE)
        ' Item 38 pastes from the grid's menu and keeps both lines.
        Import.ToolStripMenuItem38.PerformClick()
        Assert.AreEqual(2, Import.dtgvImportFromExcel.Rows.Count, "la dernière ligne sans saut de ligne est gardée")

        ' Mapping a column sets both its header and its name, the name being the database field.
        Affecter(1, Import.CntxtVSPNumFacture)
        Assert.AreEqual("Num. Facture", Import.dtgvImportFromExcel.Columns(1).HeaderText)
        Assert.AreEqual("DET_FACTURE_NUM", Import.dtgvImportFromExcel.Columns(1).Name)

        ' Item 41 selects every row, the copy item puts their text on the clipboard, and item 39
        ' then empties the grid, columns included.
        Import.ToolStripMenuItem41.PerformClick()
        Assert.AreEqual(2, Import.dtgvImportFromExcel.SelectedRows.Count)
        Import.CopierLaSélectionToolStripMenuItem.PerformClick()
        StringAssert.Contains("CLIENT BON", Clipboard.GetText())

        Import.ToolStripMenuItem39.PerformClick()
        Assert.AreEqual(0, Import.dtgvImportFromExcel.Rows.Count)
        Assert.AreEqual(0, Import.dtgvImportFromExcel.ColumnCount)
    End Sub

    <Test>
    Public Sub AnnulerVideLaGrillePuisQuitterFerme()
        OuvrirImportDuT1()
        Coller(BONNE)
        Assert.AreEqual("&Annuler", Import.btnAnnuler.Text)

        ' Annuler empties the grid and turns the button into Quitter, whose click closes the
        ' window.
        Import.btnAnnuler.PerformClick()
        Assert.AreEqual(0, Import.dtgvImportFromExcel.Rows.Count)
        Assert.AreEqual("&Quitter", Import.btnAnnuler.Text)
        Import.btnAnnuler.PerformClick()
        Application.DoEvents()
        Assert.IsTrue(Import.IsDisposed)
    End Sub

    <Test>
    Public Sub LeModeleExcelEstInstalleEtSonOuvertureFinitSurLeMessage()
        OuvrirImportDuT1()
        ' Opening the import window is enough to install the template under the user's application
        ' data.
        Assert.IsTrue(IO.File.Exists(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Quanelor Consult", "Quanelor Vte Susp", "Templates", "Modèle VSP.xlt")))

        ' The Excel step ends on exactly one message box, answered by the timer.
        Import.btnExcel.PerformClick()

        Assert.AreEqual(1, Messages.Count)
    End Sub

    <Test>
    Public Sub LeTypeDObjetEstCeluiDuPremierMontantPositif()
        ' Of the twelve amounts, the sixth, 50, is the first positive one and decides the result;
        ' the later 100 plays no part.
        Assert.AreEqual("1-A214", New frmImportExcel().DEFINIR_OBJ_TYP(0, 0, 0, 0, 0, 50, 100, 0, 0, 0, 0, 0))
    End Sub

    <Test>
    Public Sub UneValeurRemplaceeColoreLaLigneEnVertEtLeFiltreLaMontre()
        ' No quarter is opened: ANNEXE is set on the default instance before Show, which then uses
        ' that annex's menu and rules.
        Demarrer()
        Import = Fenetres.frmImportExcel
        Import.ANNEXE = "A1"
        Import.Show()
        ' Nine fields for annex A1; the last, "x", is not a number of children.
        Coller("2|01234567|BEN ALI|COMPTABLE|TUNIS|1|12000|1500|x".Replace("|", vbTab))
        Dim noms = "CntxtA100TypeIdentifiant CntxtA100NuméroIdentifiant CntxtA100NomPrénom CntxtA100Poste CntxtA100Adresse CntxtA100SitFamiliale CntxtA100RevenuImposable CntxtA100RetenueRégimeCommun CntxtA100Enfants".Split(" "c)
        For i = 0 To noms.Length - 1
            ' Column i gets the i-th menu item, found by its name.
            Affecter(i, Membre(noms(i)))
        Next

        Import.btnAuditerLIgnes.PerformClick()

        ' The unreadable child count is replaced, not rejected: the row turns green, its comment
        ' names the field, and the non-blocking filter shows it.
        Assert.AreEqual(Color.Green, Couleur(0))
        StringAssert.Contains("Nb. Enfants", Commentaire(0))
        Import.optErreursNonBloquantes.Checked = True
        Assert.AreEqual(1, Visibles())
    End Sub

    ' An annex set by a caller: its menu maps the columns, a missing column is listed, a good row is blue and a bad one red.
    <TestCase("A1", "CntxtMnuGrilleAnnexe1", "CntxtA100TypeIdentifiant CntxtA100NuméroIdentifiant CntxtA100NomPrénom CntxtA100Poste CntxtA100Adresse CntxtA100SitFamiliale CntxtA100RevenuImposable CntxtA100RetenueRégimeCommun", "2|01234567|BEN ALI|COMPTABLE|TUNIS|1|12000|1500")>
    <TestCase("A2", "CntxtMnuGrilleAnnexe23", "CntxtA200TypeIdentifiant CntxtA200NuméroIdentifiant CntxtA200NomPrénom CntxtA200PosteActivité CntxtA200Adresse CntxtA202MntHonorires15 CntxtA200RetenueOpérée CntxtA200MontantNetServi", "2|01234567|STE CONSEIL|CONSEIL|TUNIS|1000|150|850")>
    <TestCase("A3", "CntxtMnuGrilleAnnexe23", "CntxtA200TypeIdentifiant CntxtA200NuméroIdentifiant CntxtA200NomPrénom CntxtA200PosteActivité CntxtA200Adresse CntxtA203IntérêtsDesComptesSpéciauxDépargne CntxtA200RetenueOpérée CntxtA200MontantNetServi", "2|01234567|BANQUE|EPARGNE|TUNIS|1000|200|800")>
    <TestCase("A4", "CntxtMnuGrilleAnnexe456", "CntxtA400TypeIdentifiant CntxtA400NuméroIdentifiant CntxtA400NomPrénom CntxtA400PosteActivité CntxtA400Adresse CntxtA404MntHonorires15 CntxtA400RetenueOpérée CntxtA400MontantNetServi", "3|P1234567|EXPERT|AUDIT|PARIS|1000|150|850")>
    <TestCase("A5", "CntxtMnuGrilleAnnexe456", "CntxtA400TypeIdentifiant CntxtA400NuméroIdentifiant CntxtA400NomPrénom CntxtA400PosteActivité CntxtA400Adresse CntxtA405Marche1_5 CntxtA400RetenueOpérée CntxtA400MontantNetServi", "2|01234567|BATISSEUR|TRAVAUX|SFAX|10000|150|9850")>
    <TestCase("A6", "CntxtMnuGrilleAnnexe456", "CntxtA400TypeIdentifiant CntxtA400NuméroIdentifiant CntxtA400NomPrénom CntxtA400PosteActivité CntxtA400Adresse cntxtA406MontantRistournesCommerciales", "2|01234567|REVENDEUR|COMMERCE|SOUSSE|500")>
    Public Sub UneAnnexeAppliqueSesRegles(ByVal ANNEXE As String, ByVal MENU As String, ByVal ARTICLES As String, ByVal BONNE_LIGNE As String)
        Demarrer()
        Import = Fenetres.frmImportExcel
        Import.ANNEXE = ANNEXE
        Import.Show()
        Application.DoEvents()
        ' Each annex has its own grid menu; A2 and A3 share one, and so do A4 to A6.
        Assert.AreSame(Membre(MENU), Import.dtgvImportFromExcel.ContextMenuStrip)
        ' The bad line differs only in its first field, an identifier type of 9.
        Dim mauvaise = "9" & BONNE_LIGNE.Substring(1)
        Coller(BONNE_LIGNE.Replace("|", vbTab), mauvaise.Replace("|", vbTab))

        ' Before any column is mapped, the audit stops on missing mandatory columns.
        Import.btnAuditerLIgnes.PerformClick()
        StringAssert.Contains("doivent obligatoirement exister", Messages.Last)

        Dim noms = ARTICLES.Split(" "c)
        For i = 0 To noms.Length - 1
            Affecter(i, Membre(noms(i)))
        Next
        Import.btnAuditerLIgnes.PerformClick()

        ' The row's audit comment serves as the failure message, so a wrong verdict shows its
        ' reason.
        Assert.AreEqual(Color.Blue, Couleur(0), Commentaire(0))
        Assert.AreEqual(Color.Red, Couleur(1))
        StringAssert.Contains("Type Identifiant", Commentaire(1))
    End Sub

End Class
