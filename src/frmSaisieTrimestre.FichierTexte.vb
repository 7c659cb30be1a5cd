' Builds the quarterly text declaration of sales in suspension from the rows of "_R_002_RECAPSS"
' and handles a few input events of the entry form. The generation handler reads the rows for the
' current dossier, exercise, annex SUS and TRIMESTRE_FRM. It writes one EF header line from the
' first row, one DF line per row, and a TF trailer holding the row count and the summed amounts,
' all as fixed-width fields with amounts in thousandths. The VAT-rate box recomputes the VAT
' amount from the base amounts each time its text changes, then calls
' VALIDITE_ABSOLUE_ENREGISTREMENT. The invoice-date picker limits the authorisation-date picker
' while chkTestDateAutorisation is checked.
Partial Public Class frmSaisieTrimestre
    Inherits System.Windows.Forms.Form

#Region "Saisie totaux TVA (Double) & FODEC (Double)"

    Private Sub txtTauxTVA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTauxTVA.KeyPress
        ' Each keystroke in the rate box goes through SAISIE_DOUBLE, together with the box itself.
        SAISIE_DOUBLE(sender, e, txtTauxTVA)
    End Sub

    Private Sub txtTauxTVA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTauxTVA.Leave
        ' On leaving the box, the rate text is passed to FORMATAGE_MONETAIRE_SANS_ESPACES with 2
        ' as its second argument.
        FORMATAGE_MONETAIRE_SANS_ESPACES(txtTauxTVA, 2)
    End Sub

    Private Sub txtTauxTVA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTauxTVA.TextChanged

        Dim Valeur As Double

        ' All four boxes must parse as Double, or the VAT amount is left as it was. And evaluates
        ' every TryParse, and Valeur only serves as a throwaway target.
        If Double.TryParse(txtMntHTVA.Text, Valeur) And Double.TryParse(txtTauxTVA.Text, Valeur) And Double.TryParse(txtMntFODEC.Text, Valeur) And Double.TryParse(txtMntDC.Text, Valeur) Then
            ' VAT is taken on the base plus FODEC plus DC: 1000 + 10 + 0 at a rate of 19 gives
            ' 1010 × 19 / 100 = 191.9, shown as "191.900" with three decimals.
            txtMntTVA.Text = Format(((CDbl(txtMntHTVA.Text) + CDbl(txtMntFODEC.Text) + CDbl(txtMntDC.Text)) * CDbl(txtTauxTVA.Text)) / 100, "0.000")
        End If

        '****************************** VALIDITE DE LA SAISIE *************************************
        VALIDITE_ABSOLUE_ENREGISTREMENT()
        '------------------------------------------------------------------------------------------

    End Sub

#End Region

    ''' <summary>
    ''' Writes the whole declaration in one pass: it checks lblEMPType, loads the rows, asks for a
    ''' file name, writes the EF, DF and TF lines, then shows a success message and writes a
    ''' registry value for the dossier. Nothing is written unless rows exist and the dialog returns
    ''' OK.
    ''' </summary>
    Private Sub btnGénérerTexte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGénérerTexte.Click

        Dim It As Integer
        Dim rs As DataSet
        Dim Table_Rs_Temp As DataTable
        Dim Nbr_Enreg As Integer
        Dim NOM_FICH_TXT As String

        '------------------------------------------------------------------------------------
        Dim Mnt_HTVA, Mnt_FODEC, Mnt_DC, Mnt_TVA As String
        Dim Taux_FODEC, Taux_DC, Taux_TVA As String
        Dim DR_Rs_temp As DataRow
        Dim Total_MntHTVA, Total_MntTVA, Total_MntFODEC, Total_MntDC As Double
        Dim MntHTVA, MntTVA, MntFODEC, MntDC As Double
        Dim UN_TEXTE_MODELE As String
        Dim DS, DA As String
        Dim IT_CLIENT_IDENT As String
        Dim Nom_Dossier As Integer
        Dim NOM_CLE_RESULT As String

        '---- Garantir la réussite de générer les fichiers texte destinés à la Direction des Douanes sans congestion opérationnelle et entier respect des normes spécifiées par le destinataire  ----
        If My.Settings.lblExercice_En_Cours = "2000" Then
        Else
            ' Generation goes on only when lblEMPType equals the MD55 result for PME, GROUP or
            ' PRO. Any other value shows the message and returns before the table is read.
            If (My.Settings.lblEMPType <> MD55("PME")) And (My.Settings.lblEMPType <> MD55("GROUP")) And (My.Settings.lblEMPType <> MD55("PRO")) Then
                MsgBox("Vous devrez avoir une version définitive pour pouvoir générer les fichiers de la déclaration des ventes en suspension." & vbCrLf & _
                       "N'hésitez pas à nous contacter.")
                Exit Sub
            End If

            '--------------------------------------- TRAITEMENTS ---------------------------------------------------------------
            'debut de lecture des enregistrement
            rs = DTS(My.Settings.lblPathMDB, "_R_002_RECAPSS", _
                                "DET_DOSSIER", "=", My.Settings.lblCodeDossier, _
                                    "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, _
                                        "DET_ANNEXE", "=", "SUS", _
                                            "DET_TRIMESTRE", "=", TRIMESTRE_FRM, _
                                                Nothing, Nothing, Nothing, Nothing, Nothing, False, Nothing, Nothing, False)
            Table_Rs_Temp = rs.Tables("_R_002_RECAPSS")

            ' Nbr_Enreg serves both as the empty check and as the six-digit record count written
            ' in the TF trailer.
            Nbr_Enreg = Table_Rs_Temp.Rows.Count

            ' An empty result stops before the save dialog, so no empty file is ever created.
            If Nbr_Enreg = 0 Then
                MsgBox("Cet annexe ne contient pas d'enregistrements.")
                Exit Sub
            End If

            '--- BOITE DE DIALOGUE -------------------------------------------------------------------------------
            NOM_FICH_TXT = "FAC_0" & Strings.Right(TRIMESTRE_FRM, 1) & "_" & Strings.Right(My.Settings.lblExercice_En_Cours, 2) & ".TXT"
            SaveFileDialog1.Title = "   Enregistrer sous ..."
            ' The suggested name is "FAC_0", then the last character of TRIMESTRE_FRM, then the
            ' last two characters of the exercise: a quarter ending in 3 and an exercise ending in
            ' 21 give FAC_03_21.TXT. The user may change the name, but the success message always
            ' quotes this suggested one.
            SaveFileDialog1.FileName = NOM_FICH_TXT
            SaveFileDialog1.FilterIndex = 1     'Type de fichier texte
            '-----------------------------------------------------------------------------------------------------

            ' Declared outside the Try so that the Catch closes a file left open by an error.
            Dim FICHIER_TEXTE As IO.StreamWriter = Nothing
            ' Any failure in the dialog, the header, the loop or the trailer lands in the Catch at
            ' the end. The registry step has its own Try, so it cannot turn a written file into an
            ' error message.
            Try
                ' It = -1 marks that no data row has been reached yet; the Catch uses it to decide
                ' whether to report a row number.
                It = -1
                ' Cancelling the dialog leaves the method without writing anything or showing a
                ' message.
                If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    '----- Debut de l'écriture dans le fichier texte ----------------
                    ' CreateText overwrites a file of the same name if one already exists.
                    FICHIER_TEXTE = IO.File.CreateText(SaveFileDialog1.FileName)
                    '------------------------ ENREGISTREMENT DONNEES -----------------------------------------------------------

                    DR_Rs_temp = Table_Rs_Temp.Rows(0)
                    ' The EF header takes the company identity from row 0 only. It holds the
                    ' 7-digit zero-padded registration number, then key, category and
                    ' establishment, then exercise and quarter. Name, activity and city are padded
                    ' or cut to 40 characters and the street to 72. Number and postal code are
                    ' zero-padded to 4, and 111 spaces close the line.
                    UN_TEXTE_MODELE = _
                    "EF" & Strings.Right("0000000" & DR_Rs_temp("STE_MAT_MATRICULE"), 7) & DR_Rs_temp("STE_MAT_CLEF") & DR_Rs_temp("STE_MAT_CATEG") & DR_Rs_temp("STE_MAT_ETAB") & _
                    My.Settings.lblExercice_En_Cours & _
                    TRIMESTRE_FRM & _
                    Strings.Left((DR_Rs_temp("STE_RAISON") & "                                                                                                                         "), 40) & _
                    Strings.Left((DR_Rs_temp("STE_ACTIVITE") & "                                                                                                                         "), 40) & _
                    Strings.Left((DR_Rs_temp("STE_AD_VILLE") & "                                                                                                                         "), 40) & _
                    Strings.Left((DR_Rs_temp("STE_AD_RUE") & "                                                                                                                         "), 72) & _
                    Strings.Right("0000" & DR_Rs_temp("STE_AD_NUMERO"), 4) & _
                    Strings.Right("0000" & DR_Rs_temp("STE_AD_CODE_POSTAL"), 4) & _
                    Strings.Left("                                                                                                                                                                 ", 111)
                    '--------------------------------------------------------------------------
                    FICHIER_TEXTE.WriteLine(UN_TEXTE_MODELE)   'ecriture de l'enregistrement dans le fichier texte
                    '--------------------------------------------------------------------------
                    Total_MntHTVA = 0
                    Total_MntFODEC = 0
                    Total_MntDC = 0
                    Total_MntTVA = 0

                    ' Each row adds its signed amounts to the running totals before formatting, so
                    ' the totals keep their signs while the formatted copies are made positive.
                    For It = 0 To (Table_Rs_Temp.Rows.Count - 1)
                        DR_Rs_temp = Table_Rs_Temp.Rows(It)
                        ' CDbl on each column means a null or non-numeric amount raises an error,
                        ' which is reported with this row's number.
                        MntHTVA = CDbl(DR_Rs_temp("DET_MONTANT_HTVA"))
                        MntFODEC = CDbl(DR_Rs_temp("DET_FODEC_MNT"))
                        MntDC = CDbl(DR_Rs_temp("DET_DC_MNT"))
                        MntTVA = CDbl(DR_Rs_temp("DET_TVA_MNT"))
                        '-------------------------------------------------------------------------------------
                        Total_MntHTVA = Total_MntHTVA + MntHTVA
                        Total_MntFODEC = Total_MntFODEC + MntFODEC
                        Total_MntDC = Total_MntDC + MntDC
                        Total_MntTVA = Total_MntTVA + MntTVA

                        '-------------------------------------------------------------------
                        If MntHTVA >= 0 Then
                            ' A non-negative amount is written in thousandths, zero-padded on the
                            ' left to 15 characters: 1234.567 becomes 1234567, then
                            ' "000000001234567".
                            Mnt_HTVA = Strings.Right("000000000000000" & DR_Rs_temp("DET_MONTANT_HTVA") * 1000, 15)
                        Else
                            ' A negative amount stays at 15 characters: its absolute value fills
                            ' 14 characters behind a minus sign, so -12.5 gives 12500 and
                            ' "-00000000012500".
                            MntHTVA = -MntHTVA
                            Mnt_HTVA = "-" & Strings.Right("000000000000000" & CStr(MntHTVA * 1000), 14)
                        End If

                        '------------------------------------------------------------------------------------------
                        If MntFODEC >= 0 Then
                            ' FODEC, DC and TVA amounts follow the same 15-character thousandths
                            ' layout and the same minus-sign rule as the base amount.
                            Mnt_FODEC = Strings.Right("000000000000000" & DR_Rs_temp("DET_FODEC_MNT") * 1000, 15)
                        Else
                            MntFODEC = -MntFODEC
                            Mnt_FODEC = "-" & Strings.Right("000000000000000" & CStr(MntFODEC * 1000), 14)
                        End If
                        '------------------------------------------------------------------------------------------
                        If MntDC >= 0 Then
                            Mnt_DC = Strings.Right("000000000000000" & DR_Rs_temp("DET_DC_MNT") * 1000, 15)
                        Else
                            MntDC = -MntDC
                            Mnt_DC = "-" & Strings.Right("000000000000000" & CStr(MntDC * 1000), 14)
                        End If
                        '------------------------------------------------------------------------------------------
                        If MntTVA >= 0 Then
                            Mnt_TVA = Strings.Right("000000000000000" & DR_Rs_temp("DET_TVA_MNT") * 1000, 15)
                        Else
                            MntTVA = -MntTVA
                            Mnt_TVA = "-" & Strings.Right("000000000000000" & CStr(MntTVA * 1000), 14)
                        End If

                        '------------------------------------------------------------------------------------------
                        Taux_FODEC = Strings.Right("00000" & DR_Rs_temp("DET_FODEC_TAUX") * 100, 5)
                        ' Rates are written in hundredths over 5 digits, so 19 becomes 1900,
                        ' written "01900". The FODEC rate on the line above follows the same rule.
                        Taux_DC = Strings.Right("00000" & DR_Rs_temp("DET_DC_TAUX") * 100, 5)
                        Taux_TVA = Strings.Right("00000" & DR_Rs_temp("DET_TVA_TAUX") * 100, 5)

                        ' Identifier type 1 builds a 7-digit number followed by its key, VAT code,
                        ' category and establishment. Any other type pads the number to 8 digits
                        ' and adds five spaces.
                        If DR_Rs_temp("DET_IDENT_TYPE") = 1 Then
                            IT_CLIENT_IDENT = Strings.Right("0000000" & DR_Rs_temp("DET_IDENT_NUM"), 7) & DR_Rs_temp("DET_IDENT_CLEF") & _
                                                        DR_Rs_temp("DET_IDENT_TVA") & _
                                                        DR_Rs_temp("DET_IDENT_CAT") & DR_Rs_temp("DET_IDENT_ETAB")
                        Else
                            IT_CLIENT_IDENT = Strings.Right("00000000" & DR_Rs_temp("DET_IDENT_NUM"), 8) + "     "
                        End If
                        '--------------------------------------------------------------------------------------
                        '---------------------------------- LES DATES ----------------------------------------
                        DS = Strings.Right("00" & CStr(DateAndTime.Day(CDate(DR_Rs_temp("DET_FACTURE_DATE")))), 2) + _
                               Strings.Right("00" & CStr(Month(CDate(DR_Rs_temp("DET_FACTURE_DATE")))), 2) + _
                               Strings.Right("0000" & CStr(Year(CDate(DR_Rs_temp("DET_FACTURE_DATE")))), 4)
                        ' Both dates are written as day, month and four-digit year with no
                        ' separators, so day 5 of month 3 gives "0503" followed by the year. DS is
                        ' the invoice date and DA the authorisation date; a value CDate cannot
                        ' convert raises an error reported with the row number.
                        DA = Strings.Right("00" & CStr(DateAndTime.Day(CDate(DR_Rs_temp("DET_AUTORISATION_DATE")))), 2) + _
                               Strings.Right("00" & CStr(Month(CDate(DR_Rs_temp("DET_AUTORISATION_DATE")))), 2) + _
                               Strings.Right("0000" & CStr(Year(CDate(DR_Rs_temp("DET_AUTORISATION_DATE")))), 4)

                        '--------------------------------------------------------------------------------------

                        '*************************************************************************************

                        UN_TEXTE_MODELE = "DF" & Strings.Right("0000000" & DR_Rs_temp("STE_MAT_MATRICULE"), 7) & DR_Rs_temp("STE_MAT_CLEF") & DR_Rs_temp("STE_MAT_CATEG") & DR_Rs_temp("STE_MAT_ETAB") & _
                                               My.Settings.lblExercice_En_Cours & TRIMESTRE_FRM & _
                                               Strings.Right("000000" & DR_Rs_temp("DET_NUM_ORDRE"), 6) & _
                                               Strings.Left((DR_Rs_temp("DET_FACTURE_NUM") & "                    "), 20) & _
                                               DS & DR_Rs_temp("DET_IDENT_TYPE") & IT_CLIENT_IDENT & _
                                               Strings.Left((DR_Rs_temp("DET_RAISON") & "                                                                                                                         "), 40) & _
                                               Strings.Left((DR_Rs_temp("DET_ADRESSE") & "                                                                                                                         "), 120) & _
                                               Strings.Left((DR_Rs_temp("DET_AUTORISATION_NUM") & "                    "), 20) & DA & _
                                               Mnt_HTVA & Taux_FODEC & Mnt_FODEC & Taux_DC & Mnt_DC & Taux_TVA & Mnt_TVA
                        '--------------------------------------------------------------------------
                        FICHIER_TEXTE.WriteLine(UN_TEXTE_MODELE)   'ecriture de l'enregistrement dans le fichier texte
                        '--------------------------------------------------------------------------
                    Next

                    '----- Totalisation finale  --------------------------------------------------------
                    '-------------------------- Derniere ligne  ----------------------------------
                    If Total_MntHTVA >= 0 Then
                        ' Totals are rounded to three decimals before scaling to thousandths,
                        ' which removes the drift left by summing many Double values. Signs are
                        ' handled as on the DF lines.
                        Total_MntHTVA = Math.Round(Total_MntHTVA, 3)
                        Mnt_HTVA = Strings.Right("000000000000000" & CStr(Total_MntHTVA * 1000), 15)
                    Else
                        Total_MntHTVA = Math.Round(Total_MntHTVA, 3)
                        Total_MntHTVA = -Total_MntHTVA
                        Mnt_HTVA = "-" & Strings.Right("000000000000000" & CStr(Total_MntHTVA * 1000), 14)
                    End If

                    If Total_MntFODEC >= 0 Then
                        Total_MntFODEC = Math.Round(Total_MntFODEC, 3)
                        ' FODEC and DC totals are also turned into a whole number of thousandths
                        ' with Round after rounding, since the product may land just below it.
                        Mnt_FODEC = Strings.Right("000000000000000" & CStr(Math.Round(Total_MntFODEC * 1000)), 15)
                    Else
                        Total_MntFODEC = Math.Round(Total_MntFODEC, 3)
                        Total_MntFODEC = -Total_MntFODEC
                        Mnt_FODEC = "-" & Strings.Right("000000000000000" & CStr(Math.Round(Total_MntFODEC * 1000)), 14)
                    End If

                    If Total_MntDC >= 0 Then
                        Total_MntDC = Math.Round(Total_MntDC, 3)
                        Mnt_DC = Strings.Right("000000000000000" & CStr(Math.Round(Total_MntDC * 1000)), 15)
                    Else
                        Total_MntDC = Math.Round(Total_MntDC, 3)
                        Total_MntDC = -Total_MntDC
                        Mnt_DC = "-" & Strings.Right("000000000000000" & CStr(Math.Round(Total_MntDC * 1000)), 14)
                    End If

                    If Total_MntTVA >= 0 Then
                        Total_MntTVA = Math.Round(Total_MntTVA, 3)
                        Mnt_TVA = Strings.Right("000000000000000" & CStr(Total_MntTVA * 1000), 15)
                    Else
                        Total_MntTVA = Math.Round(Total_MntTVA, 3)
                        Total_MntTVA = -Total_MntTVA
                        Mnt_TVA = "-" & Strings.Right("000000000000000" & CStr(Total_MntTVA * 1000), 14)
                    End If

                    ' The trailer carries no rates, so all three rate fields are filled with zeros
                    ' at the same 5-character width.
                    Taux_FODEC = "00000"
                    Taux_DC = "00000"
                    Taux_TVA = "00000"

                    '-----------------------

                    UN_TEXTE_MODELE = "TF" & Strings.Right("0000000" & DR_Rs_temp("STE_MAT_MATRICULE"), 7) & DR_Rs_temp("STE_MAT_CLEF") & DR_Rs_temp("STE_MAT_CATEG") & DR_Rs_temp("STE_MAT_ETAB") & _
                                        My.Settings.lblExercice_En_Cours & _
                                        TRIMESTRE_FRM & _
                                        Strings.Right("000000" & CStr(Nbr_Enreg), 6) & _
                                        Strings.Left("                                                                                                                                                                                                                                                                                                            ", 230) & _
                                        Mnt_HTVA & Taux_FODEC & Mnt_FODEC & Taux_DC & Mnt_DC & Taux_TVA & Mnt_TVA

                    ' The trailer uses Write rather than WriteLine, so the file ends without a
                    ' line break after TF. The TF line reuses the identity fields of the last row
                    ' read in the loop.
                    FICHIER_TEXTE.Write(UN_TEXTE_MODELE)   'ecriture de l'enregistrement dans le fichier texte
                    ' Closing flushes the buffered lines to disk before the success message is
                    ' shown.
                    FICHIER_TEXTE.Close()
                    '-----------------------  fin d ecrire dans le fichier --------------------------

                    MsgBox("Votre fichier " & NOM_FICH_TXT & " a été généré avec succès.", MsgBoxStyle.Information)

                    '--------- CLE(S) DU RESULTAT PREVENTION Exp.Expiré ------------------------------------
                    Try
                        ' The dossier number is the last character of lblCodeDossier. A non-digit
                        ' makes CInt throw, and the empty Catch below swallows it, so the written
                        ' file still counts as a success.
                        Nom_Dossier = CInt(Strings.Right(My.Settings.lblCodeDossier, 1))
                        ' Only 1, 2 and 3 receive a value. 0 passes this test but matches no Case,
                        ' so for it only the subkeys are created.
                        If Nom_Dossier <= 3 Then '-------- ACTIVER LA PREVENTION D'EXPIRATION PAR BASE DE SOCIETE SEULEMENT
                            NOM_CLE_RESULT = "DosMod" & CStr(Nom_Dossier)
                            ' Both subkeys are created first, so the OpenSubKey calls with write
                            ' access below find them; CreateSubKey leaves an existing key as it
                            ' is.
                            My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE")
                            My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).CreateSubKey("Quanelor Employeur")
                            ' The value named "DosMod" plus the dossier number receives MD55 of
                            ' "N", "NN" or "NNN" for dossier 1, 2 or 3.
                            Select Case Nom_Dossier
                                Case 1
                                    My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Employeur", True).SetValue(NOM_CLE_RESULT, MD55("N"))
                                Case 2
                                    My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Employeur", True).SetValue(NOM_CLE_RESULT, MD55("NN"))
                                Case 3
                                    My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Employeur", True).SetValue(NOM_CLE_RESULT, MD55("NNN"))
                            End Select
                            My.Computer.Registry.CurrentUser.Close()
                        End If
                    Catch
                    End Try
                    '---------------------------------------------------------------------
                End If
            Catch ex As Exception
                '------- AFFICHER LE NUMERO DU MESSAGE D'ERREUR ET SON LIBELE ---------
                If FICHIER_TEXTE IsNot Nothing Then FICHIER_TEXTE.Close()
                ' Errors before the loop show only the message, while errors in the loop add It +
                ' 1, the 1-based row number. Once the loop ends, It equals the row count, so an
                ' error while writing the trailer reports one past the last row.
                If It = -1 Then
                    MsgBox(ex.Message)
                Else
                    MsgBox(ex.Message + vbCrLf + "Erreur survenue à la ligne : " + CStr(It + 1))
                End If
            End Try
        End If
    End Sub

#Region "Validation date accepté pour la selection saisie manuelle pour créeance avec l'origine Avoir"

    ''' <summary>
    ''' Runs only when the invoice date changes, so ticking or unticking chkTestDateAutorisation
    ''' takes effect at the next change of dtpDateFacture.
    ''' </summary>
    Private Sub dtpDateFacture_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDateFacture.ValueChanged
        ' When the box is checked the authorisation date may not be later than the invoice date;
        ' unchecked, the limit goes back to the latest date a DateTimePicker accepts.
        If chkTestDateAutorisation.Checked Then
            dtpDateAutoris.MaxDate = dtpDateFacture.Value
        Else
            dtpDateAutoris.MaxDate = DateTimePicker.MaximumDateTime
        End If
    End Sub

#End Region

    Private Sub btnRechercheBenef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRechercheBenef.Click
        ' The button hands the work entirely to LANCER_FORMULAIRE_RECHERCHE_BENEF.
        LANCER_FORMULAIRE_RECHERCHE_BENEF()
    End Sub

End Class
