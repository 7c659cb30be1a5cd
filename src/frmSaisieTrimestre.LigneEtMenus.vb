' Loads, deletes and numbers the "SUS" detail lines of one quarter (TRIMESTRE_FRM) for the current
' file and exercise, and backs the text-box edit menu. Every path that picks a line ends by
' setting txtNumOrdre.Text: a grid double-click, the Edit menu item, and the delete handler's
' computed next number. That change fires txtNumOrdre_TextChanged, which fills the entry controls
' from the matching row or resets them for a new line. The four beneficiary text boxes record
' themselves in _TEXTBOX_SOURCE_CONTROL on focus, and the Cut, Copy, Paste and Select all items
' act on that shared field.
Partial Public Class frmSaisieTrimestre
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change to the order number, including values set by code. It queries by file,
    ''' exercise, annex "SUS", quarter and order number, so at most the first match is used.
    ''' </summary>
    Private Sub txtNumOrdre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumOrdre.TextChanged
        Dim DTS03 As DataSet
        DTS03 = ConnexionBDD.DTS(My.Settings.lblPathMDB, "_003_DETAILS_ANNEXES", "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM, "DET_NUM_ORDRE", "=", Me.txtNumOrdre.Text, Nothing, Nothing, False, Nothing, Nothing, False)
        Dim TBL03 As DataTable = DTS03.Tables("_003_DETAILS_ANNEXES")
        Dim DR03 As DataRow
        ' No match means a new line: the buttons switch to Add/Quit and every entry control is
        ' reset to its default.
        If TBL03.Rows.Count = 0 Then
            Me.btnValider.Text = "&Ajouter"
            Me.btnAnnuler.Text = "&Quitter"
            Me.txtBenefRaison.Text = ""
            Me.cmbBenefTypeIdentifiant.SelectedIndex = -1
            Me.txtBenefIdentifiant.Text = ""
            Me.cmbBenefClef.SelectedIndex = -1
            Me.cmbBenefTVA.SelectedIndex = -1
            Me.cmbBenefCatégorie.SelectedIndex = -1
            Me.txtBenefEtab.Text = "000"
            Me.txtBenefAdresse.Text = ""
            Me.txtMntHTVA.Text = "0"
            ' Amount boxes get 3 as the second argument and rate boxes get 2, matching the "0.000"
            ' and "0.00" formats used when an existing row is loaded.
            Controle_saisie_CDBL.FORMATAGE_MONETAIRE_SANS_ESPACES(Me.txtMntHTVA, 3)
            Me.txtMntFODEC.Text = "0"
            Controle_saisie_CDBL.FORMATAGE_MONETAIRE_SANS_ESPACES(Me.txtMntFODEC, 3)
            Me.txtMntDC.Text = "0"
            Controle_saisie_CDBL.FORMATAGE_MONETAIRE_SANS_ESPACES(Me.txtMntDC, 3)
            Me.txtMntTVA.Text = "0"
            Controle_saisie_CDBL.FORMATAGE_MONETAIRE_SANS_ESPACES(Me.txtMntTVA, 3)
            Me.txtTauxFODEC.Text = "0"
            Controle_saisie_CDBL.FORMATAGE_MONETAIRE_SANS_ESPACES(Me.txtTauxFODEC, 2)
            Me.txtTauxDC.Text = "0"
            Controle_saisie_CDBL.FORMATAGE_MONETAIRE_SANS_ESPACES(Me.txtTauxDC, 2)
            Me.txtTauxTVA.Text = "0"
            Controle_saisie_CDBL.FORMATAGE_MONETAIRE_SANS_ESPACES(Me.txtTauxTVA, 2)
            Me.txtNumAutoris.Text = "0"
            Me.txtNumFact.Text = "0"

            ' The invoice date picker is restricted to the quarter and starts on its first day;
            ' for "T3", the range is 01/07 to 30/09 of the current exercise. The strings are
            ' day/month/year, so their conversion depends on the current culture reading them that
            ' way. Any other quarter value leaves the picker unchanged.
            Select Case TRIMESTRE_FRM
                Case "T1"
                    Me.dtpDateFacture.MinDate = "01/01/" & My.Settings.lblExercice_En_Cours
                    Me.dtpDateFacture.MaxDate = "31/03/" & My.Settings.lblExercice_En_Cours
                    Me.dtpDateFacture.Value = "01/01/" & My.Settings.lblExercice_En_Cours
                Case "T2"
                    Me.dtpDateFacture.MinDate = "01/04/" & My.Settings.lblExercice_En_Cours
                    Me.dtpDateFacture.MaxDate = "30/06/" & My.Settings.lblExercice_En_Cours
                    Me.dtpDateFacture.Value = "01/04/" & My.Settings.lblExercice_En_Cours
                Case "T3"
                    Me.dtpDateFacture.MinDate = "01/07/" & My.Settings.lblExercice_En_Cours
                    Me.dtpDateFacture.MaxDate = "30/09/" & My.Settings.lblExercice_En_Cours
                    Me.dtpDateFacture.Value = "01/07/" & My.Settings.lblExercice_En_Cours
                Case "T4"
                    Me.dtpDateFacture.MinDate = "01/10/" & My.Settings.lblExercice_En_Cours
                    Me.dtpDateFacture.MaxDate = "31/12/" & My.Settings.lblExercice_En_Cours
                    Me.dtpDateFacture.Value = "01/10/" & My.Settings.lblExercice_En_Cours

            End Select
        Else
            ' Existing line: edit mode, filled from the first returned row.
            DR03 = TBL03.Rows(0)
            Me.txtBenefRaison.Text = DR03.Item("DET_RAISON")
            ' The stored identifier type is 1-based and the combo index is 0-based, so a stored 2
            ' selects index 1. This line has no Try, so a null here stops the handler before the
            ' other fields load.
            Me.cmbBenefTypeIdentifiant.SelectedIndex = DR03.Item("DET_IDENT_TYPE") - 1
            ' Each field has its own Try, so a null or unconvertible column leaves that control
            ' blank rather than holding the previous line's value.
            Try : Me.txtBenefIdentifiant.Text = DR03.Item("DET_IDENT_NUM") : Catch : Me.txtBenefIdentifiant.Text = "" : End Try
            Try : Me.cmbBenefClef.Text = DR03.Item("DET_IDENT_CLEF") : Catch : Me.cmbBenefClef.SelectedIndex = -1 : End Try
            Try : Me.cmbBenefTVA.Text = DR03.Item("DET_IDENT_TVA") : Catch : Me.cmbBenefTVA.SelectedIndex = -1 : End Try
            Try : Me.cmbBenefCatégorie.Text = DR03.Item("DET_IDENT_CAT") : Catch : Me.cmbBenefCatégorie.SelectedIndex = -1 : End Try
            Try : Me.txtBenefEtab.Text = DR03.Item("DET_IDENT_ETAB") : Catch : Me.txtBenefEtab.Text = "" : End Try
            Try : Me.txtBenefAdresse.Text = DR03.Item("DET_ADRESSE") : Catch : Me.txtBenefAdresse.Text = "" : End Try
            Try : Me.txtNumFact.Text = DR03.Item("DET_FACTURE_NUM") : Catch : Me.txtNumFact.Text = "" : End Try
            Try : Me.txtNumAutoris.Text = DR03.Item("DET_AUTORISATION_NUM") : Catch : Me.txtNumAutoris.Text = "" : End Try
            ' Amounts are shown with three decimals, so a stored 1234.5 appears as "1234.500".
            Try : Me.txtMntHTVA.Text = Format(DR03.Item("DET_MONTANT_HTVA"), "0.000") : Catch : Me.txtMntHTVA.Text = "" : End Try
            Try : Me.txtMntFODEC.Text = Format(DR03.Item("DET_FODEC_MNT"), "0.000") : Catch : Me.txtMntFODEC.Text = "" : End Try
            Try : Me.txtMntDC.Text = Format(DR03.Item("DET_DC_MNT"), "0.000") : Catch : Me.txtMntDC.Text = "" : End Try
            Try : Me.txtMntTVA.Text = Format(DR03.Item("DET_TVA_MNT"), "0.000") : Catch : Me.txtMntTVA.Text = "" : End Try
            Try : Me.txtTauxFODEC.Text = Format(DR03.Item("DET_FODEC_TAUX"), "0.00") : Catch : Me.txtTauxFODEC.Text = "" : End Try
            Try : Me.txtTauxDC.Text = Format(DR03.Item("DET_DC_TAUX"), "0.00") : Catch : Me.txtTauxDC.Text = "" : End Try
            Try : Me.txtTauxTVA.Text = Format(DR03.Item("DET_TVA_TAUX"), "0.00") : Catch : Me.txtTauxTVA.Text = "" : End Try
            ' Unlike the fields above, a failed date load is not blanked. The picker keeps
            ' whatever value it already had.
            Try : Me.dtpDateFacture.Text = DR03.Item("DET_FACTURE_DATE") : Catch : End Try
            Try : Me.dtpDateAutoris.Text = DR03.Item("DET_AUTORISATION_DATE") : Catch ex As Exception : End Try

            Me.btnValider.Text = "&Modifier"
            Me.btnAnnuler.Text = "&Annuler"
        End If
        ' Called after both branches, so it sees the controls in their refreshed state.
        VALIDITE_ABSOLUE_ENREGISTREMENT()
    End Sub

    Private Sub cntxtGEditer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntxtGEditer.Click
        ' Reuses the double-click logic. That handler never reads its arguments, so passing
        ' Nothing is harmless.
        dtgvDétails_DoubleClick(Nothing, Nothing)
    End Sub

    Private Sub dtgvDétails_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtgvDétails.DoubleClick
        Try
            ' Column 4 holds the order number, the same column the delete handler reads. Setting
            ' it triggers txtNumOrdre_TextChanged. The empty Catch absorbs the case where there is
            ' no current row.
            Me.txtNumOrdre.Text = Me.dtgvDétails.Item(4, Me.dtgvDétails.CurrentRow.Index).Value
        Catch
        End Try
    End Sub
    Private Sub cntxtGSupprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntxtGSupprimer.Click
        Try
            Dim i As Integer
            If Me.dtgvDétails.SelectedRows.Count > 0 Then
                ' Only a Yes answer deletes. With no selection, or on No, the grid is still
                ' reloaded and a new order number is still proposed below.
                Dim REPONSE As Integer = MsgBox("Vous êtes sur le point de supprimer toute la sélection. Voulez-vous continuer?", MsgBoxStyle.YesNo)
                If REPONSE = vbYes Then
                    For i = Me.dtgvDétails.SelectedRows.Count - 1 To 0 Step -1
                        ' Hidden rows are skipped even when selected. Each deletion is done in the
                        ' database by order number, not by removing the grid row.
                        If Me.dtgvDétails.SelectedRows(i).Visible = True Then
                            Dim NumOrd As String = Me.dtgvDétails.Item(4, Me.dtgvDétails.SelectedRows(i).Index).Value
                            ConnexionBDD.SUPPRIMER_ENREGISTREMENT_DE_DATASET(My.Settings.lblPathMDB, "_003_DETAILS_ANNEXES", "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM, "DET_NUM_ORDRE", "=", NumOrd, Nothing, Nothing, False, Nothing, Nothing, False)
                        End If
                    Next i
                End If
            End If
            ' Reloads every line of the quarter, with no order-number filter, and rebinds the grid
            ' so the deleted rows disappear.
            DTS04 = ConnexionBDD.DTS(My.Settings.lblPathMDB, MATABLE, "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM, Nothing, Nothing, Nothing, Nothing, Nothing, False, Nothing, Nothing, False)

            With Me.dtgvDétails
                .AutoGenerateColumns = True
                .DataSource = DTS04
                .DataMember = MATABLE
            End With
            ' A second load of the same filter is used only to derive the next order number.
            DTS06 = ConnexionBDD.DTS(My.Settings.lblPathMDB, MATABLE, "DET_DOSSIER", "=", My.Settings.lblCodeDossier, "DET_EXERCICE", "=", My.Settings.lblExercice_En_Cours, "DET_ANNEXE", "=", "SUS", "DET_TRIMESTRE", "=", TRIMESTRE_FRM, Nothing, Nothing, Nothing, Nothing, Nothing, False, Nothing, Nothing, False)
            Dim TBL06 As DataTable = DTS06.Tables(MATABLE)
            If TBL06.Rows.Count = 0 Then
                ' An empty quarter restarts numbering at 000001. Setting the text loads a blank
                ' entry through TextChanged.
                Me.txtNumOrdre.Text = "000001"
            Else
                ' Takes the last six characters of the last returned row's order number and adds
                ' one. For example, "000041" becomes 42. This is the highest number only if the
                ' query returns rows in order-number order.
                Dim Nvlleligne As Long = Strings.Right(TBL06.Rows(TBL06.Rows.Count - 1).Item("DET_NUM_ORDRE"), 6) + 1
                ' Pads back to six digits, turning 42 into "000042". A value above 999999 would
                ' keep only its last six digits.
                Me.txtNumOrdre.Text = Strings.Right("000000" & Nvlleligne, 6)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SélectionnerToutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SélectionnerToutToolStripMenuItem.Click
        Try
            ' MultiSelect is forced on first; otherwise, selecting each row in turn would leave
            ' only the last one selected.
            Me.dtgvDétails.MultiSelect = True
            Dim row As System.Windows.Forms.DataGridViewRow
            For Each row In Me.dtgvDétails.Rows
                row.Selected = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SELECTIONNER_TOUT(ByVal _TEXTBOX As TextBox)
        _TEXTBOX.SelectAll()
    End Sub
    Private Sub COLLER(ByVal _TEXTBOX As TextBox)
        _TEXTBOX.Paste()
    End Sub
    Private Sub COUPER(ByVal _TEXTBOX As TextBox)
        _TEXTBOX.Cut()
    End Sub
    Private Sub COPIER(ByVal _TEXTBOX As TextBox)
        _TEXTBOX.Copy()
    End Sub
    Private Sub CollerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollerToolStripMenuItem.Click
        ' Acts on whichever of the four beneficiary boxes last had focus, not on the control that
        ' opened the menu.
        COLLER(_TEXTBOX_SOURCE_CONTROL)
    End Sub
    Private Sub SélectionnerToutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SélectionnerToutToolStripMenuItem1.Click
        SELECTIONNER_TOUT(_TEXTBOX_SOURCE_CONTROL)
    End Sub
    Private Sub CouperToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CouperToolStripMenuItem.Click
        COUPER(_TEXTBOX_SOURCE_CONTROL)
    End Sub
    Private Sub CopierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierToolStripMenuItem.Click
        COPIER(_TEXTBOX_SOURCE_CONTROL)
    End Sub

    ''' <summary>
    ''' Written only by AnyTextBox_GotFocus. The amount, rate and number boxes are not in its
    ''' handler list, so the edit menu never targets them.
    ''' </summary>
    Private _TEXTBOX_SOURCE_CONTROL As System.Windows.Forms.TextBox
    Private Sub AnyTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
   txtBenefRaison.GotFocus, _
  txtBenefIdentifiant.GotFocus, _
  txtBenefEtab.GotFocus, _
 txtBenefAdresse.GotFocus
        ' Remembers the box for the edit menu and selects its contents so typing replaces them.
        _TEXTBOX_SOURCE_CONTROL = CType(sender, Windows.Forms.TextBox)
        _TEXTBOX_SOURCE_CONTROL.SelectAll()
    End Sub

    Private Sub txtBenefIdentifiant_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenefIdentifiant.Leave
        ' The identifier is normalised by type. For index 0, "1234" becomes "0001234". Index 1
        ' pads to eight digits. Every other index, including -1 when no type is chosen, pads to 13
        ' characters without any numeric check.
        Select Case Me.cmbBenefTypeIdentifiant.SelectedIndex
            Case 0
                Try
                    ' The round trip through CDbl drops leading zeros and rejects non-numeric
                    ' text, which falls to the Catch and becomes all zeros. Right then keeps only
                    ' the last seven characters, so "123456789" becomes "3456789".
                    Me.txtBenefIdentifiant.Text = CDbl(Me.txtBenefIdentifiant.Text)
                    Me.txtBenefIdentifiant.Text = Strings.Right("0000000" & Me.txtBenefIdentifiant.Text, 7)
                Catch ex As Exception
                    Me.txtBenefIdentifiant.Text = "0000000"

                End Try

            Case 1
                Try
                    Me.txtBenefIdentifiant.Text = CDbl(Me.txtBenefIdentifiant.Text)
                    Me.txtBenefIdentifiant.Text = Strings.Right("00000000" & Me.txtBenefIdentifiant.Text, 8)
                Catch ex As Exception
                    Me.txtBenefIdentifiant.Text = "00000000"

                End Try
            Case Else
                Me.txtBenefIdentifiant.Text = Strings.Right("0000000000000" & Me.txtBenefIdentifiant.Text, 13)
        End Select
    End Sub

    ''' <summary>
    ''' Whatever was typed, leaving the box resets it to "000", the same default a new line
    ''' receives.
    ''' </summary>
    Private Sub txtBenefEtab_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenefEtab.Leave
        Try
            Me.txtBenefEtab.Text = "000"
        Catch ex As Exception
            Me.txtBenefEtab.Text = "000"
        End Try
    End Sub

End Class
