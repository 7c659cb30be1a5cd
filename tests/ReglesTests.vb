Imports ZalneTra.TestMatriculeFiscal

''' <summary>
''' Checks the program's shared rules without opening a window: the fiscal number's check letter,
''' the identifier structure for each identifier type, splitting a full fiscal number into its
''' parts, amount formatting, and turning text into ASCII.
''' </summary>
<TestFixture>
Public Class ReglesTests

    <Test>
    Public Sub LaClefDuMatriculeEstSaLettreDeControle()
        ' The letter must be the one the program derives from the number; another letter, such as
        ' X for 1282182, fails.
        Assert.IsTrue(MATRICULE_TRUE_FALSE(1282182, "W"))
        Assert.IsTrue(MATRICULE_TRUE_FALSE(121, "J"))
        Assert.IsTrue(MATRICULE_TRUE_FALSE(1496298, "T"))
        Assert.IsFalse(MATRICULE_TRUE_FALSE(1282182, "X"))
    End Sub

    <Test>
    Public Sub LaStructureDeLIdentifiantDependDeSonType()
        ' Type 1 needs the full slash-separated form of number, check letter, TVA code, category
        ' and establishment. A is accepted as TVA code, Z is not.
        Assert.IsTrue(TEST_STRUCTURE_MF_COMPLETE("1", "1282182/W/A/M/000"))
        Assert.IsFalse(TEST_STRUCTURE_MF_COMPLETE("1", "1282182/X/A/M/000"), "mauvaise clef")
        Assert.IsFalse(TEST_STRUCTURE_MF_COMPLETE("1", "1282182/W/Z/M/000"), "mauvais code TVA")
        ' Type 2 needs eight digits. Type 3 accepts letters with digits, an empty type 4
        ' identifier fails, and type 5 is refused.
        Assert.IsTrue(TEST_STRUCTURE_MF_COMPLETE("2", "01234567"))
        Assert.IsFalse(TEST_STRUCTURE_MF_COMPLETE("2", "1234567"), "C.I.N de 7 chiffres")
        Assert.IsTrue(TEST_STRUCTURE_MF_COMPLETE("3", "AB12"))
        Assert.IsFalse(TEST_STRUCTURE_MF_COMPLETE("4", ""))
        Assert.IsFalse(TEST_STRUCTURE_MF_COMPLETE("5", "01234567"))
    End Sub

    <Test>
    Public Sub LesPartiesDUnMatricule()
        Assert.AreEqual("1282182", IDENTIFIANT_NUMERO("1", "1282182/W/A/M/000"))
        Assert.AreEqual("W", IDENTIFIANT_CLEF("1", "1282182/W/A/M/000"))
        Assert.AreEqual("A", IDENTIFIANT_TVA("1", "1282182/W/A/M/000"))
        Assert.AreEqual("M", IDENTIFIANT_CATEG("1", "1282182/W/A/M/000"))
        Assert.AreEqual("000", IDENTIFIANT_ETAB("1", "1282182/W/A/M/000"))
        Assert.AreEqual("01234567", IDENTIFIANT_NUMERO("2", "01234567"))
        ' A type 2 identifier has no key part, so the key is empty.
        Assert.AreEqual("", IDENTIFIANT_CLEF("2", "01234567"))
    End Sub

    <Test>
    Public Sub LesMontantsSontReecritsSansSeparateurDeMilliers()
        Dim zone As New TextBox With {.Text = "1500"}
        ' Three decimals with a comma and no thousands separator. Text that is not a number is
        ' left unchanged.
        ZalneTra.Controle_saisie_CDBL.FORMATAGE_MONETAIRE_SANS_ESPACES(zone, 3)
        Assert.AreEqual("1500,000", zone.Text)
        zone.Text = "abc"
        ZalneTra.Controle_saisie_CDBL.FORMATAGE_MONETAIRE_SANS_ESPACES(zone, 3)
        Assert.AreEqual("abc", zone.Text)
    End Sub

    <Test>
    Public Sub LesTextesSontRamenesALASCII()
        ' Accents are dropped, and the euro sign, which has no ASCII letter, disappears.
        Assert.AreEqual("Societe Francaise Ca", ZalneTra.ContrôleDeSaisieAlphanumériqueASCII.CONVERTIR_ALPHANUMERIQUE_ASCII("Société Française Ça€"))
    End Sub

End Class
