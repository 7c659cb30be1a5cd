Imports System.Data.OleDb
Imports System.Data
Partial Public Class frmImportExcel
    Inherits System.Windows.Forms.Form

    Private Sub btnImporterDonnées_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImporterDonnées.Click
        'CODE RELATIF AU CLICK SUR LE BOUTON BTNIMPORTERDONNEES
        '=>instruction de selection d'arborescence selon le type de Annexe
        Try
            ' Only quarterly annexes T1 to T4 are imported. For any other value of ANNEXE the
            ' click does nothing.
            If ANNEXE = "T1" Or ANNEXE = "T2" Or ANNEXE = "T3" Or ANNEXE = "T4" Then
                'Déclaration de variables spécifiques et locales relatives à cette instruction
                'variables dataset/datatable
                Dim _003_CHECK_ROW As DataRow
                Dim DTS04 As DataSet
                Dim DTB04 As DataTable
                Dim DTS06 As DataSet
                Dim DTB06 As DataTable
                'Variables compteurs(qui sont aussi incrémenter dans le code!!!!!)
                Dim NB_ADAPTATIONS, i As Integer
                Dim NEWORDRE As Integer
                'Variables redondantes représentant des champs dans les dataset/tables
                Dim DET_FACTURE_NUM As String
                Dim DET_FACTURE_DATE As Date
                Dim DET_RAISON As String
                Dim DET_ADRESSE As String
                Dim DET_AUTORISATION_NUM As String
                Dim DET_AUTORISATION_DATE As Date
                Dim DET_MONTANT_HTVA As Double
                Dim DET_FODEC_TAUX As Double
                Dim DET_FODEC_MNT As Double
                Dim DET_DC_TAUX As Double
                Dim DET_DC_MNT As Double
                Dim DET_TVA_TAUX As Double
                Dim DET_TVA_MNT As Double
                'route journal comptable
                Dim CHEMIN_JOURNAL_COMT_IMPORT As String
                Dim JICT As System.IO.StreamWriter
                Dim LIGNES_IMPORTEES As New List(Of DataRow)
                ' The audit runs first so that the row colours below are up to date. A red row
                ' means a blocking error, and the import stops before anything is read or written.
                btnAuditerLIgnes_Click(Nothing, Nothing)
                For Each ligne As DataGridViewRow In dtgvImportFromExcel.Rows
                    ' This depends on the audit marking blocking rows with a red ForeColor. Any
                    ' other colour lets the row through.
                    If ligne.DefaultCellStyle.ForeColor = Color.Red Then
                        MsgBox("Il existe encore des erreurs bloquantes, veuillez nettoyer les données à importer.")
                        Exit Sub
                    End If
                Next
                'chargement du DTS04 reel
                DTS04 = ConnexionBDD.DTS(My.Settings.lblPathMDB, "_003_DETAILS_ANNEXES", "DET_DOSSIER", "=", My.Settings.lblCodeDossier, _
                                                                                         "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, _
                                         "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", ANNEXE)
                DTB04 = DTS04.Tables("_003_DETAILS_ANNEXES")
                'DETERMINATION DU NUM D'ORDRE DE DEPART A COMPARER AVEC LES NUM D'ORDRE DU FICHIER EXCEL
                ' le récupérer un peu avant de démarrer la boucle en incrémentant dans le compteur ( lui secondant)
                ' A quarter with no stored lines yet starts numbering at 1.
                If DTB04.Rows.Count = 0 Then
                    NEWORDRE = 1
                Else
                    ' Takes the last six characters of DET_NUM_ORDRE on the last row of the loaded
                    ' table and adds one. For "000041" this gives 42. This assumes the last loaded
                    ' row holds the highest number; if it does not, numbers may repeat.
                    NEWORDRE = CInt(Microsoft.VisualBasic.Strings.Right(DTB04.Rows(DTB04.Rows.Count - 1).Item("DET_NUM_ORDRE"), 6) + 1)
                End If
                ' The loop adds one before each row, so one is taken off here. With a last stored
                ' number of 000041, NEWORDRE is 42 here and drops to 41, and the first imported
                ' row gets 000042.
                NEWORDRE = NEWORDRE - 1
                'LANCEMENT DU JOURNALISATION D'import de fichier
                'DOTICD = Création du chemin d'accès du fichier JICT.txt
                CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                'ouverture ou création d'un fichier journal et y descendre le curseur de lecture jusqie la fin du text et y écrire
                JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT)
                'INITIALISATION DU TEXTE JOURNAL D'IMPOR
                JICT.WriteLine("")
                JICT.WriteLine("____________________")
                JICT.WriteLine("DEBUT DE L'IMPORTATION  LE : " & Now.Date & " A " & Now.TimeOfDay.ToString)
                JICT.WriteLine("DOSSIER " & My.Settings.lblCodeDossier & " - " & My.Settings.lblRaisonDossier)
                ' The quarter digit is the last character of ANNEXE: "T3" gives "3".
                JICT.WriteLine("EXERCICE : " & My.Settings.lblExercice_En_Cours & " - TRIMESTRE : " & Microsoft.VisualBasic.Strings.Right(ANNEXE, 1))
                JICT.WriteLine("")
                ' Each journal write opens the file, appends and closes it again. The file is
                ' therefore not held open while rows are processed, and lines written before a
                ' fatal exit are already on disk.
                JICT.Close()
                NB_ADAPTATIONS = 0
                For i = 0 To (dtgvImportFromExcel.Rows.Count - 1)
                    '=>J'incrémente le numero d'ordre en boucle au fur et à mesure de l'exécution du code
                    NEWORDRE = NEWORDRE + 1
                    'réglage de la barre de progression
                    ProgressBar1.Value = ((i + 1) / dtgvImportFromExcel.Rows.Count) * 100
                    ProgressBar1.Refresh()
                    'CREATION D'un datset et d'une datatable multiples sous différentes old pour ne pas avoir
                    ' a chaque fois(a la deuxssieme boucle du fichier) un DTB06(avec rows.count=0
                    DTS06 = ConnexionBDD.DTS(My.Settings.lblPathMDB, "_003_DETAILS_ANNEXES", Nothing, Nothing, Nothing, Nothing, Nothing, _
                                                  Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, _
                                                  Nothing, Nothing, Nothing, Nothing, False)
                    DTB06 = DTS06.Tables("_003_DETAILS_ANNEXES")

                    'construction de la sélection contrôlée par les input utilisateurs 
                    _003_CHECK_ROW = DTB06.NewRow
                    'Récupérer le numéro de dossier , exercice, annexe et colonne actif
                    _003_CHECK_ROW("DET_DOSSIER") = My.Settings.lblCodeDossier
                    _003_CHECK_ROW("DET_EXERCICE") = My.Settings.lblExercice_En_Cours
                    _003_CHECK_ROW("DET_ANNEXE") = "SUS"

                    ' These keys are the same as the filter used to load DTS04 above. Rows with
                    ' different values would not appear in the quarter reloaded at the end.
                    _003_CHECK_ROW("DET_TRIMESTRE") = ANNEXE
                    '=>DANS LES ANNEXES SEULES, LE NUM D'ORDRE SE REMPLI EN QUOTIDIEN (EN INCREMENTANT
                    _003_CHECK_ROW("DET_NUM_ORDRE") = Strings.Right("000000" & NEWORDRE, 6)


                    'TESTER SI LE NUMERO DE FACTURE EXISTE AVANT D INSERER LE SELECT CONTROLE DE SAISIE
                    Try
                        ' Fatal fields are the invoice number and date, identifier type and
                        ' number, name, address, authorisation number and date, and amount before
                        ' tax. If one fails, the method ends before any row is saved, rows
                        ' from earlier passes included. The success summary is not written.
                        DET_FACTURE_NUM = dtgvImportFromExcel("DET_FACTURE_NUM", i).Value
                        ' Cut to 20 characters before the character conversion, so the conversion
                        ' works only on the kept part.
                        DET_FACTURE_NUM = Strings.Left(DET_FACTURE_NUM, 20)
                        DET_FACTURE_NUM = ContrôleDeSaisieAlphanumériqueASCII.CONVERTIR_ALPHANUMERIQUE_ASCII(DET_FACTURE_NUM)
                        _003_CHECK_ROW("DET_FACTURE_NUM") = DET_FACTURE_NUM
                    Catch
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                 "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        JICT.WriteLine("")
                        ' The row shown is i + 1, so the first grid row appears as 0001, matching
                        ' what the user sees.
                        JICT.WriteLine("ERREUR A LA LIGNE " & Strings.Right("0000" & (i + 1), 4) & " - " & _
                                       "NUMERO DE FACTURE INVALIDE OU INEXISTANT")
                        JICT.WriteLine("L'IMPORTATION A ECHOUE.")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        MsgBox("L'opération d'importation a échoué." & vbCrLf & _
                                                   "Veuillez consulter le journal d'import.")
                        Exit Sub
                    End Try
                    'TESTER SI LE DATE DE FACTURE EXISTE AVANT D INSERER LE SELECT CONTROLE DE SAISIE
                    Try
                        ' The cell must convert to Date. A value that cannot convert raises an
                        ' error, which is fatal for the import.
                        DET_FACTURE_DATE = dtgvImportFromExcel("DET_FACTURE_DATE", i).Value
                        _003_CHECK_ROW("DET_FACTURE_DATE") = DET_FACTURE_DATE
                    Catch
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                 "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        JICT.WriteLine("")
                        JICT.WriteLine("ERREUR A LA LIGNE " & Strings.Right("0000" & (i + 1), 4) & " - " & _
                                       "DATE FACTURE INVALIDE OU INEXISTANTE")
                        JICT.WriteLine("L'IMPORTATION A ECHOUE.")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        MsgBox("L'opération d'importation a échoué." & vbCrLf & _
                              "Veuillez consulter le journal d'import.")
                        Exit Sub
                    End Try
                    'INEXISTANT, ON A JUSTE a stocker la ligne 
                    Try
                        _003_CHECK_ROW("DET_IDENT_TYPE") = dtgvImportFromExcel("DET_IDENT_TYPE", i).Value
                    Catch
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                 "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        JICT.WriteLine("")
                        JICT.WriteLine("ERREUR A LA LIGNE " & Strings.Right("0000" & (i + 1), 4) & " - " & _
                                       "TYPE IDENTIFIANT INVALIDE OU INEXISTANT")
                        JICT.WriteLine("L'IMPORTATION A ECHOUE.")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        MsgBox("L'opération d'importation a échoué." & vbCrLf & _
                              "Veuillez consulter le journal d'import.")
                        Exit Sub
                    End Try
                    'LANCER LA DETERMINATION DES COMPOSANTES DANS CE BLOC 
                    Try
                        ' The identifier type must already be stored (see the step above), since
                        ' every part below is taken from the same pair of type and number. Any
                        ' exception here is fatal for the whole import.
                        Dim STRUCTURE_VALIDE = TestMatriculeFiscal.TEST_STRUCTURE_MF_COMPLETE(dtgvImportFromExcel("DET_IDENT_TYPE", i).Value, dtgvImportFromExcel("DET_IDENT_NUM", i).Value)
                        _003_CHECK_ROW("DET_IDENT_NUM") = TestMatriculeFiscal.IDENTIFIANT_NUMERO(dtgvImportFromExcel("DET_IDENT_TYPE", i).Value, dtgvImportFromExcel("DET_IDENT_NUM", i).Value)
                        _003_CHECK_ROW("DET_IDENT_CLEF") = TestMatriculeFiscal.IDENTIFIANT_CLEF(dtgvImportFromExcel("DET_IDENT_TYPE", i).Value, dtgvImportFromExcel("DET_IDENT_NUM", i).Value)
                        _003_CHECK_ROW("DET_IDENT_TVA") = TestMatriculeFiscal.IDENTIFIANT_TVA(dtgvImportFromExcel("DET_IDENT_TYPE", i).Value, dtgvImportFromExcel("DET_IDENT_NUM", i).Value)
                        _003_CHECK_ROW("DET_IDENT_CAT") = TestMatriculeFiscal.IDENTIFIANT_CATEG(dtgvImportFromExcel("DET_IDENT_TYPE", i).Value, dtgvImportFromExcel("DET_IDENT_NUM", i).Value)
                        _003_CHECK_ROW("DET_IDENT_ETAB") = TestMatriculeFiscal.IDENTIFIANT_ETAB(dtgvImportFromExcel("DET_IDENT_TYPE", i).Value, dtgvImportFromExcel("DET_IDENT_NUM", i).Value)
                        ' An identifier that fails the structure test does not stop the import. It
                        ' is journaled, NB_ADAPTATIONS goes up, and the row is still saved with the
                        ' parts already filled in above.
                        If STRUCTURE_VALIDE = False Then
                            'TRACABILITE DE L'ADAPTATION
                            CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                  "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                            JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                            NB_ADAPTATIONS = NB_ADAPTATIONS + 1
                            ' Numbered journal entries use a five-digit running number from NB_ADAPTATIONS,
                            ' followed by the four-digit grid row (i + 1, starting from 1).
                            JICT.WriteLine(Strings.Right("00000" & NB_ADAPTATIONS, 5) & " - " & "ERREUR A LA LIGNE : " & _
                                Strings.Right("0000" & (i + 1), 4) & " - " & _
                                "CHAMPS 'NUMERO IDENTIFIANT' INVALIDE")
                            JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        End If

                    Catch
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                 "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        JICT.WriteLine("")
                        JICT.WriteLine("ERREUR A LA LIGNE " & Strings.Right("0000" & (i + 1), 4) & " - " & _
                                       "IDENTIFICATION CLIENT INVALIDE OU INEXISTANTE")
                        JICT.WriteLine("L'IMPORTATION A ECHOUE.")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        MsgBox("L'opération d'importation a échoué." & vbCrLf & _
                             "Veuillez consulter le journal d'import.")
                        Exit Sub
                    End Try
                    'TESTER SI LA RAISON SOCIALE EXISTE avant d'Insérer le select contrôlé avec excess check
                    Try
                        DET_RAISON = dtgvImportFromExcel("DET_RAISON", i).Value
                        ' The name is kept to 40 characters, the same way as the invoice number.
                        DET_RAISON = Strings.Left(DET_RAISON, 40)
                        DET_RAISON = ContrôleDeSaisieAlphanumériqueASCII.CONVERTIR_ALPHANUMERIQUE_ASCII(DET_RAISON)
                        _003_CHECK_ROW("DET_RAISON") = DET_RAISON
                    Catch
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                 "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        JICT.WriteLine("")
                        JICT.WriteLine("ERREUR A LA LIGNE " & Strings.Right("0000" & (i + 1), 4) & " - " & _
                                       "RAISON CLIENT INVALIDE OU INEXISTANTE")
                        JICT.WriteLine("L'IMPORTATION A ECHOUE.")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        MsgBox("L'opération d'importation a échoué." & vbCrLf & _
                          "Veuillez consulter le journal d'import.")
                        Exit Sub
                    End Try
                    'TESTER SI L'ADRESSE EXISTE 
                    Try
                        DET_ADRESSE = dtgvImportFromExcel("DET_ADRESSE", i).Value
                        ' The address is kept to 120 characters.
                        DET_ADRESSE = Strings.Left(DET_ADRESSE, 120)
                        DET_ADRESSE = ContrôleDeSaisieAlphanumériqueASCII.CONVERTIR_ALPHANUMERIQUE_ASCII(DET_ADRESSE)
                        _003_CHECK_ROW("DET_ADRESSE") = DET_ADRESSE
                    Catch
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                 "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        JICT.WriteLine("")
                        JICT.WriteLine("ERREUR A LA LIGNE " & Strings.Right("0000" & (i + 1), 4) & " - " & _
                                       "ADRESSE INVALIDE OU INEXISTANTE")
                        JICT.WriteLine("L'IMPORTATION A ECHOUE.")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        MsgBox("L'opération d'importation a échoué." & vbCrLf & _
                                             "Veuillez consulter le journal d'import.")
                        Exit Sub
                    End Try
                    'TESTER SI LE NUMERO D'AUTORISATION EXISTE 
                    Try
                        DET_AUTORISATION_NUM = dtgvImportFromExcel("DET_AUTORISATION_NUM", i).Value
                        ' The authorisation number is kept to 20 characters.
                        DET_AUTORISATION_NUM = Strings.Left(DET_AUTORISATION_NUM, 20)
                        DET_AUTORISATION_NUM = ContrôleDeSaisieAlphanumériqueASCII.CONVERTIR_ALPHANUMERIQUE_ASCII(DET_AUTORISATION_NUM)
                        _003_CHECK_ROW("DET_AUTORISATION_NUM") = DET_AUTORISATION_NUM
                    Catch
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        JICT.WriteLine("")
                        JICT.WriteLine("ERREUR A LA LIGNE " & Strings.Right("0000" & (i + 1), 4) & " - " & _
                                       "NUMERP D'AUTORISATION INVALIDE OU INEXISTANT")
                        JICT.WriteLine("L'IMPORTATION A ECHOUE.")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        MsgBox("L'opération d'importation a échoué." & vbCrLf & _
                                      "Veuillez consulter le journal d'import.")
                        Exit Sub
                    End Try
                    'TESTER SI LA DATE D'AUTORISATION EXISTE 
                    Try

                        DET_AUTORISATION_DATE = dtgvImportFromExcel("DET_AUTORISATION_DATE", i).Value
                        _003_CHECK_ROW("DET_AUTORISATION_DATE") = DET_AUTORISATION_DATE
                    Catch
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                 "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        JICT.WriteLine("")
                        JICT.WriteLine("ERREUR A LA LIGNE " & Strings.Right("0000" & (i + 1), 4) & " - " & _
                                       "DATE AUTORISATION INVALIDE OU INEXISTANTE")
                        JICT.WriteLine("L'IMPORTATION A ECHOUE.")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        MsgBox("L'opération d'importation a échoué." & vbCrLf & _
                              "Veuillez consulter le journal d'import.")
                        Exit Sub
                    End Try
                    'MONTANT HT
                    Try
                        DET_MONTANT_HTVA = dtgvImportFromExcel("DET_MONTANT_HTVA", i).Value
                        ' Amounts are kept to 3 decimals, and rates below to 2. For example,
                        ' 1234.56789 becomes 1234.568 and a rate of 18.456 becomes 18.46.
                        ' Math.Round with no mode rounds a midpoint to the even digit.
                        DET_MONTANT_HTVA = Math.Round(DET_MONTANT_HTVA, 3)
                        _003_CHECK_ROW("DET_MONTANT_HTVA") = DET_MONTANT_HTVA
                    Catch
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                 "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        JICT.WriteLine("")
                        JICT.WriteLine("ERREUR A LA LIGNE " & Strings.Right("0000" & (i + 1), 4) & " - " & _
                                       "MNT HORS TAXES INVALIDE OU INEXISTANT")
                        JICT.WriteLine("L'IMPORTATION A ECHOUE.")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                        MsgBox("L'opération d'importation a échoué." & vbCrLf & _
                                   "Veuillez consulter le journal d'import.")
                        Exit Sub
                    End Try
                    'TAUX FODEC
                    Try
                        DET_FODEC_TAUX = dtgvImportFromExcel("DET_FODEC_TAUX", i).Value
                        DET_FODEC_TAUX = Math.Round(DET_FODEC_TAUX, 2)
                        _003_CHECK_ROW("DET_FODEC_TAUX") = DET_FODEC_TAUX
                    Catch
                        ' The rates and tax amounts are optional. A value that cannot be read is
                        ' stored as 0, counted in NB_ADAPTATIONS, and journaled as an adaptation, and the row
                        ' is still imported.
                        _003_CHECK_ROW("DET_FODEC_TAUX") = 0
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                     "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        NB_ADAPTATIONS = NB_ADAPTATIONS + 1
                        JICT.WriteLine(Strings.Right("00000" & NB_ADAPTATIONS, 5) & " - " & "ADAPTATION EFFECTUEE A LA LIGNE : " & _
                                    Strings.Right("0000" & (i + 1), 4) & " - " & _
                                    "TAUX FODEC INVALIDE ou INEXISTANT, REMPLACE PAR 0")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                    End Try
                    'MONTANT FODEC
                    Try
                        DET_FODEC_MNT = dtgvImportFromExcel("DET_FODEC_MNT", i).Value
                        DET_FODEC_MNT = Math.Round(DET_FODEC_MNT, 3)
                        _003_CHECK_ROW("DET_FODEC_MNT") = DET_FODEC_MNT
                    Catch
                        _003_CHECK_ROW("DET_FODEC_MNT") = 0
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                             "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        NB_ADAPTATIONS = NB_ADAPTATIONS + 1
                        JICT.WriteLine(Strings.Right("00000" & NB_ADAPTATIONS, 5) & " - " & "ADAPTATION EFFECTUEE A LA LIGNE : " & _
                                    Strings.Right("0000" & (i + 1), 4) & " - " & _
                                    "MNT FODEC INVALIDE ou INEXISTANT, REMPLACE PAR 0")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                    End Try
                    'TAUX DROITS DE CONSOMMATION
                    Try
                        DET_DC_TAUX = dtgvImportFromExcel("DET_DC_TAUX", i).Value
                        DET_DC_TAUX = Math.Round(DET_DC_TAUX, 2)
                        _003_CHECK_ROW("DET_DC_TAUX") = DET_DC_TAUX
                    Catch
                        _003_CHECK_ROW("DET_DC_TAUX") = 0
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                             "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        NB_ADAPTATIONS = NB_ADAPTATIONS + 1
                        JICT.WriteLine(Strings.Right("00000" & NB_ADAPTATIONS, 5) & " - " & "ADAPTATION EFFECTUEE A LA LIGNE : " & _
                                    Strings.Right("0000" & (i + 1), 4) & " - " & _
                                    "TAUX DROITS DE CONSOMMATION INVALIDE ou INEXISTANT, REMPLACE PAR 0")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                    End Try
                    'MONTANT DROITS DE CONSOMMATION
                    Try
                        DET_DC_MNT = dtgvImportFromExcel("DET_DC_MNT", i).Value
                        DET_DC_MNT = Math.Round(DET_DC_MNT, 3)
                        _003_CHECK_ROW("DET_DC_MNT") = DET_DC_MNT
                    Catch
                        _003_CHECK_ROW("DET_DC_MNT") = 0
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                             "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        NB_ADAPTATIONS = NB_ADAPTATIONS + 1
                        JICT.WriteLine(Strings.Right("00000" & NB_ADAPTATIONS, 5) & " - " & "ADAPTATION EFFECTUEE A LA LIGNE : " & _
                                    Strings.Right("0000" & (i + 1), 4) & " - " & _
                                   "MNT DROITS DE CONSOMMATION INVALIDE ou INEXISTANT, REMPLACE PAR 0")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                    End Try
                    'TAUX TVA
                    Try
                        DET_TVA_TAUX = dtgvImportFromExcel("DET_TVA_TAUX", i).Value
                        DET_TVA_TAUX = Math.Round(DET_TVA_TAUX, 2)
                        _003_CHECK_ROW("DET_TVA_TAUX") = DET_TVA_TAUX
                    Catch
                        _003_CHECK_ROW("DET_TVA_TAUX") = 0
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                             "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        NB_ADAPTATIONS = NB_ADAPTATIONS + 1
                        JICT.WriteLine(Strings.Right("00000" & NB_ADAPTATIONS, 5) & " - " & "ADAPTATION EFFECTUEE A LA LIGNE : " & _
                                    Strings.Right("0000" & (i + 1), 4) & " - " & _
                                   "TAUX TVA INVALIDE ou INEXISTANT, REMPLACE PAR 0")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                    End Try

                    'MONTANT TVA
                    Try
                        DET_TVA_MNT = dtgvImportFromExcel("DET_TVA_MNT", i).Value
                        DET_TVA_MNT = Math.Round(DET_TVA_MNT, 3)
                        _003_CHECK_ROW("DET_TVA_MNT") = DET_TVA_MNT
                    Catch
                        _003_CHECK_ROW("DET_TVA_MNT") = 0
                        CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                          "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                        JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT) 'descend le curseur d'ecriture juste avant la fin du fichier
                        NB_ADAPTATIONS = NB_ADAPTATIONS + 1
                        JICT.WriteLine(Strings.Right("00000" & NB_ADAPTATIONS, 5) & " - " & "ADAPTATION EFFECTUEE A LA LIGNE : " & _
                                    Strings.Right("0000" & (i + 1), 4) & " - " & _
                                   "MNT TVA INVALIDE ou INEXISTANT, REMPLACE PAR 0")
                        JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                    End Try

                    ' Each row is kept once all its fields are set; the rows are saved together
                    ' after the loop, so a fatal error on a later row leaves the quarter as it was.
                    LIGNES_IMPORTEES.Add(_003_CHECK_ROW)
                    'FIN DE L'ENREGISTREMENT LIGNE PAR LIGNE
                Next
                For Each LIGNE As DataRow In LIGNES_IMPORTEES
                    ConnexionBDD.AJOUTER_ENREGISTREMENT_A_DATASET(LIGNE, LIGNE.Table.DataSet, LIGNE.Table, My.Settings.lblPathMDB, _
                                      "_003_DETAILS_ANNEXES")
                Next
                ' The form is closed before the quarterly screen is refreshed. The local values
                ' used below are still available after Close.
                Me.Close()
                'CHARGEMENT DE DTS04 (REEL ) DIRECTEMENT SUR LA GRILLE
                'Jdemande un datset temp au niveaudel import qui va stocker les 1-2-4-3 trimestres
                frmSaisieTrimestre.DTS04 = ConnexionBDD.DTS(My.Settings.lblPathMDB, frmSaisieTrimestre.MATABLE, "DET_DOSSIER", "=", My.Settings.lblCodeDossier, _
                                                                       "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, _
                                                       "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", ANNEXE)
                ' Formatting is applied before the data source is bound.
                Mise_En_forme_Grille.MISE_EN_FORME_GRILLEE(frmSaisieTrimestre.dtgvDétails)
                With frmSaisieTrimestre.dtgvDétails
                    .AutoGenerateColumns = True
                    .DataSource = frmSaisieTrimestre.DTS04
                    .DataMember = frmSaisieTrimestre.MATABLE
                End With
                'MAJ DU NOUVEAU NUM D'ORDRE DU TRIMESTRE A FACTURER (AU LANCEMENT DE L'INTERFACE TRIMESTRIELLE)

                NEWORDRE = NEWORDRE + 1
                frmSaisieTrimestre.txtNumOrdre.Text = Strings.Right("000000" & NEWORDRE, 6)
                'fin du code d'import////////////////////////////////////////////////////////////////////////////
                'TRAÇABILITE DE LA FIN D'import/journal d'import
                'MSG DE CONFIRMATION (AVEC NOMBRE DE LIGNES ajoutés)
                'DOTICD = Création du chemin d'accès du fichier JICT.txt
                CHEMIN_JOURNAL_COMT_IMPORT = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                                  "\Quanelor Consult\Quanelor Vte Susp\" & "JI.txt"
                'ouverture ou création d'un fichier journal et y descendre le curseur de lecture jusqie la fin du text et y écrire
                JICT = System.IO.File.AppendText(CHEMIN_JOURNAL_COMT_IMPORT)
                JICT.WriteLine("")
                JICT.WriteLine("IMPORTATION TERMINEE AVEC SUCCES LE : " & Now.Date & " A " & Now.TimeOfDay.ToString)
                ' After a For loop runs to its end, i is one past the last index, so it equals the
                ' number of grid rows. With 25 rows, i is 25 and the journal shows "00025". This
                ' line is reached only when no row failed.
                JICT.WriteLine("NBRE D'ENREGISTREMENTS IMPORTEES : " & Strings.Right("00000" & i, 5))
                ' Any fatal error leaves the method before this point, so a finished import always
                ' has zero fatal errors here.
                JICT.WriteLine("NBRE D'ERREURS FATALES : " & "00000")
                ' NB_ADAPTATIONS counts the identifier errors as well as the zero replacements, because both
                ' add to the same counter.
                JICT.WriteLine("NBRE D'ADAPTATIONS AUTOMATIQUES : " & Strings.Right("00000" & NB_ADAPTATIONS, 5))
                JICT.WriteLine("____________________")
                JICT.Close() 'Important à ne pas oublier pour eviter les verrrous durant la fermeture de l'application
                MsgBox("Opération terminée avec succès." & vbCrLf & _
                                             "Veuillez consulter le journal d'import.")
            End If

        Catch ex As Exception
            ' Exceptions not handled by a field step come here, including audit or journal file
            ' errors. Only the message is shown; nothing is written to the journal and no rollback
            ' is done.
            MsgBox(ex.Message)

        End Try
    End Sub


End Class
