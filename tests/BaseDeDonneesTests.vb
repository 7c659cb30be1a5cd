Imports ZalneTra.ConnexionBDD

<TestFixture>
Public Class BaseDeDonneesTests

    Private Const TABLE As String = "_003_DETAILS_ANNEXES"

    ''' <summary>
    ''' This runs before each test, so every test starts from the state these two calls leave; the
    ''' first test checks that the database file exists and its tables are empty.
    ''' </summary>
    <SetUp>
    Public Sub Preparer()
        DemarrageVierge()
        Demarrer()
    End Sub

    ' Adds a line the way the quarter window does (NewRow, then AJOUTER).
    Private Sub Ajouter(ByVal EXERCICE As String, ByVal TRIMESTRE As String, ByVal ORDRE As String, ByVal HTVA As Double)
        ' The unfiltered query loads the whole table, and only the new row is appended and saved.
        Dim ds = DTS(Reglages.lblPathMDB, TABLE)
        Dim ligne = ds.Tables(TABLE).NewRow
        ' The file is fixed to "001" and the annex to "SUS", to match the filter in
        ' LignesDuTrimestre. Columns not set here keep the DataRow defaults.
        ligne("DET_DOSSIER") = "001" : ligne("DET_EXERCICE") = EXERCICE : ligne("DET_ANNEXE") = "SUS"
        ligne("DET_TRIMESTRE") = TRIMESTRE : ligne("DET_NUM_ORDRE") = ORDRE
        ' The same May date is used for the T3 and 2025 lines as well, because the filter works
        ' only on the text columns, not on the date.
        ligne("DET_FACTURE_DATE") = New Date(2026, 5, 2) : ligne("DET_IDENT_TYPE") = 2
        ligne("DET_MONTANT_HTVA") = HTVA
        AJOUTER_ENREGISTREMENT_A_DATASET(ligne, ds, ds.Tables(TABLE), Reglages.lblPathMDB, TABLE)
    End Sub

    Private Function LignesDuTrimestre(ByVal EXERCICE As String, ByVal TRIMESTRE As String) As DataTable
        ' This is the same four-condition filter as the quarter window's grid query, with the
        ' fifth condition left empty.
        Return DTS(Reglages.lblPathMDB, TABLE, "DET_DOSSIER", "=", "001", "DET_EXERCICE", "=", EXERCICE, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE, _
                   vbNullString, vbNullString, vbNullString, vbNullString, vbNullString, False, vbNullString, vbNullString, False).Tables(TABLE)
    End Function

    <Test>
    Public Sub LePremierDemarrageCreeUneBaseVide()
        Assert.IsTrue(IO.File.Exists(Reglages.lblPathMDB))
        ' 24 is the column count expected for the table as created.
        Assert.AreEqual(24, LignesDuTrimestre("2026", "T2").Columns.Count)
        Assert.AreEqual(0, LignesDuTrimestre("2026", "T2").Rows.Count)
        Assert.AreEqual(0, DTS(Reglages.lblPathMDB, "_R_002_RECAPSS").Tables("_R_002_RECAPSS").Rows.Count)
    End Sub

    <Test>
    Public Sub UneLigneAjouteeSeRelitAvecSesTypes()
        Ajouter("2026", "T2", "000001", 1000.5)

        Dim ligne = LignesDuTrimestre("2026", "T2").Rows(0)
        Assert.AreEqual(1000.5, ligne("DET_MONTANT_HTVA"))
        ' The type checks show that values read back come back as Double and Date, not as strings.
        Assert.IsInstanceOf(Of Double)(ligne("DET_MONTANT_HTVA"))
        Assert.AreEqual(New Date(2026, 5, 2), ligne("DET_FACTURE_DATE"))
        Assert.IsInstanceOf(Of Date)(ligne("DET_FACTURE_DATE"))
    End Sub

    <Test>
    Public Sub LeFiltreEcarteLesAutresTrimestresEtExercices()
        Ajouter("2026", "T2", "000001", 1)
        Ajouter("2026", "T3", "000001", 2)
        ' The three lines differ only in quarter or year, and their amounts of 1, 2 and 3 identify
        ' which line the filter kept.
        Ajouter("2025", "T2", "000001", 3)

        Dim lignes = LignesDuTrimestre("2026", "T2")
        Assert.AreEqual(1, lignes.Rows.Count)
        Assert.AreEqual(1.0, lignes.Rows(0)("DET_MONTANT_HTVA"))
    End Sub

    <Test>
    Public Sub UneLigneModifieeSeRelitModifiee()
        Ajouter("2026", "T2", "000001", 1)
        ' Adding the order number to the filter loads only the line to change; the optional
        ' trailing arguments are left out.
        Dim ds = DTS(Reglages.lblPathMDB, TABLE, "DET_DOSSIER", "=", "001", "DET_EXERCICE", "=", "2026", "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", "T2", "DET_NUM_ORDRE", "=", "000001")
        Dim ligne = ds.Tables(TABLE).Rows(0)
        ligne("DET_MONTANT_HTVA") = 250.0
        ligne("DET_RAISON") = "CLIENT MODIFIE"

        MODIFIER_ENREGISTREMENT_A_DATASET(ligne, ds, ds.Tables(TABLE), Reglages.lblPathMDB, TABLE)

        Dim relue = LignesDuTrimestre("2026", "T2")
        ' A count of one shows that the change updated the existing line rather than adding a
        ' second one.
        Assert.AreEqual(1, relue.Rows.Count)
        Assert.AreEqual(250.0, relue.Rows(0)("DET_MONTANT_HTVA"))
        Assert.AreEqual("CLIENT MODIFIE", relue.Rows(0)("DET_RAISON"))
    End Sub

    <Test>
    Public Sub LaSuppressionNeRetireQueLaLigneVisee()
        Ajouter("2026", "T2", "000001", 1)
        Ajouter("2026", "T2", "000002", 2)

        ' The two lines match on every condition except the order number, so only that field can
        ' decide which line is deleted.
        SUPPRIMER_ENREGISTREMENT_DE_DATASET(Reglages.lblPathMDB, TABLE, "DET_DOSSIER", "=", "001", "DET_EXERCICE", "=", "2026", "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", "T2", "DET_NUM_ORDRE", "=", "000001", Nothing, Nothing, False, Nothing, Nothing, False)

        Dim lignes = LignesDuTrimestre("2026", "T2")
        Assert.AreEqual(1, lignes.Rows.Count)
        Assert.AreEqual("000002", lignes.Rows(0)("DET_NUM_ORDRE"))
    End Sub

End Class
