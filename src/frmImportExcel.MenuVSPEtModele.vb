' Lets the user say which field each column of the Excel import grid holds, and offers a few
' actions on the grid. Each context-menu handler reads the target column from mouseLocation, which
' must already point at the clicked column. It passes GESTION_COLONNES a header, a width and a
' kind code, then sets the column Name to a DET_ field name or NON_AFFECTEE. The template checkbox
' applies the same settings to columns 1 to 15 in one pass, or blanks every column when cleared,
' so hand mapping and template mapping must be changed together. Other handlers open the Excel
' template, delete or copy selected rows, and DEFINIR_OBJ_TYP turns a set of amounts into a code.
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Partial Public Class frmImportExcel
    Inherits System.Windows.Forms.Form

    Private Sub cntxtA406MontantRistournesCommerciales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntxtA406MontantRistournesCommerciales.Click
        Try
            ' The header, width and format set here must match the same field in
            ' chkModèleQuanelor_CheckedChanged, so a column mapped by hand and one mapped by the
            ' template look the same.
            Dim col = mouseLocation.ColumnIndex
            ' The last argument follows one pattern across the file: 1 for text columns, 2 for
            ' dates and identifiers, 3 for amounts and rates. This handler sets no
            ' DefaultCellStyle.Format, so the column keeps whatever format it has after
            ' GESTION_COLONNES.
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt Ristourne Commerciale et Non Commerciale", 110, False, 3)
            dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_RISTOURNES"

        Catch ex As Exception
            ' A ColumnIndex outside the grid's columns, such as -1, makes Columns(col) throw; the
            ' message box shows the error and the column is left as it was.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RevenusDesValeursToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404RevenusDesValeurs.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            ' The Name set below is DET_MONTANT_BRUT, the same Name the forfait sales base handler
            ' gives; only the header text tells the two mappings apart.
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Revenus des valeurs mobilières 15%", 110, False, 3)
            ' Three decimals, with the space as a literal thousands gap; for example 1234.5 shows
            ' as 1 234.500, with the current culture's decimal separator.
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the code for the first parameter that is above zero, tested in the fixed order of
    ''' the parameter list. For example, with the first two amounts at 0 and COURTAGES_15 at 200,
    ''' the result is "3-A213" even if JETONS_20 is also positive.
    ''' </summary>
    Function DEFINIR_OBJ_TYP(ByVal HONORAIRES_15 As Double, ByVal COMMISSION_15 As Double, ByVal COURTAGES_15 As Double, ByVal LOYERS_15 As Double, _
                             ByVal ACT_NON_COMM_15 As Double, ByVal HONORAIRES_5 As Double, ByVal JETONS_20 As Double, ByVal SALA_OCCAS_15 As Double, _
                             ByVal PLU_VAL_2_5 As Double, ByVal LOYER_HOTELS_5 As Double, ByVal ARTIST_CREAT_5 As Double, ByVal BUR_ETUD_EXPO_2_5 As Double) As String
        ' The order of these tests is the priority: moving a block changes which code wins when
        ' several amounts are positive at once.
        If HONORAIRES_15 > 0 Then
            Return "1-A213"
        End If
        If COMMISSION_15 > 0 Then
            Return "2-A213"
        End If
        If COURTAGES_15 > 0 Then
            Return "3-A213"
        End If
        If LOYERS_15 > 0 Then
            Return "4-A213"
        End If
        If ACT_NON_COMM_15 > 0 Then
            Return "5-A213"
        End If
        'couleuur A214
        If HONORAIRES_5 > 0 Then
            Return "1-A214"
        End If
        'couleuur A215
        If JETONS_20 > 0 Then
            Return "1-A215"
        End If
        'couleuur A216
        If SALA_OCCAS_15 > 0 Then
            Return "1-A216"
        End If
        'couleuur A217
        If PLU_VAL_2_5 > 0 Then
            ' The number before the dash is fixed for each parameter, not a running count: A217
            ' returns 5 and A218 returns 4.
            Return "5-A217"
        End If
        'couleuur A218
        If LOYER_HOTELS_5 > 0 Then
            Return "4-A218"
        End If
        'couleuur A219
        If ARTIST_CREAT_5 > 0 Then
            Return "5-A219"
        End If
        'couleuur A220
        If BUR_ETUD_EXPO_2_5 > 0 Then
            Return "1-A220"
        End If
        ' Reached when every amount is zero, negative or NaN, since each test needs a strictly
        ' positive value.
        Return ""
    End Function

    Private Sub dtgvImportFromExcel_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgvImportFromExcel.CellContentClick

    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        Try
            Dim Excel_Process As New ProcessStartInfo
            ' Hidden style is only a request passed to the started application, which may ignore
            ' it.
            Excel_Process.WindowStyle = ProcessWindowStyle.Hidden
            ' GetFolderPath returns the roaming application data folder with no trailing
            ' separator, hence the leading backslash on the relative part.
            Excel_Process.FileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Quanelor Consult\Quanelor Vte Susp\Templates\Modèle VSP.xlt"
            ' Shell execute is needed to open a document through its registered application; with
            ' it off, Process.Start would try to run the .xlt file itself.
            Excel_Process.UseShellExecute = True
            Process.Start(Excel_Process)
        Catch ex As Exception
            ' A missing template file or a missing application for the .xlt type makes
            ' Process.Start throw; the error text is shown and nothing else happens.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100Redevance1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA100Redevance1.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Redevance", 110, False, 3)
            ' Same amount format as the other monetary columns, so figures line up when several
            ' amount columns sit side by side.
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_REDEVANCE"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cntxtA406AssietteVtesForfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntxtA406AssietteVtesForfait.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt des ventes aux Personnes Physiques soumises au régime forfaitaire", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            ' The forfait sales base fills DET_MONTANT_BRUT, while the advance on those sales,
            ' mapped in the next handler, fills DET_MONTANT_RETENUE.
            dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cntxtA406AvanceVentesForfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntxtA406AvanceVentesForfait.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt de l'avance sur les ventes aux forfaitaires", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            ' The advance is stored as the withheld amount, not as a gross amount.
            dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_RETENUE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPNumFacture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPNumFacture.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            ' Text column with no numeric format, so invoice numbers keep leading zeros or letters
            ' as read from the sheet.
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Num. Facture", 110, False, 1)
            dtgvImportFromExcel.Columns(col).Name = "DET_FACTURE_NUM"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPDateFacture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPDateFacture.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Date Facture", 110, False, 2)
            ' "d" is the short date pattern of the current culture, so the same date shows
            ' differently on machines with different regional settings.
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "d"
            dtgvImportFromExcel.Columns(col).Name = "DET_FACTURE_DATE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPDateAutorisation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPDateAutorisation.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Date Autorisation", 110, False, 2)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "d"
            dtgvImportFromExcel.Columns(col).Name = "DET_AUTORISATION_DATE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPRaisonSociale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPRaisonSociale.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Raison Sociale", 150, False, 1)
            dtgvImportFromExcel.Columns(col).Name = "DET_RAISON"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPAdresse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPAdresse.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Adresse", 200, False, 1)
            dtgvImportFromExcel.Columns(col).Name = "DET_ADRESSE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPNumAutorisation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPNumAutorisation.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Num. Autorisation", 150, False, 1)
            dtgvImportFromExcel.Columns(col).Name = "DET_AUTORISATION_NUM"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPTypeIdentifiant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPTypeIdentifiant.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Type Identifiant", 110, False, 2)
            ' Whole-number format with no decimals, unlike the amount columns.
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0"
            dtgvImportFromExcel.Columns(col).Name = "DET_IDENT_TYPE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPNumIdentifiant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPNumIdentifiant.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            ' Identifier numbers get kind 2 like the type column but no display format, so they
            ' show as read.
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Num. Ident.", 150, False, 2)
            dtgvImportFromExcel.Columns(col).Name = "DET_IDENT_NUM"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPMntHTVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPMntHTVA.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt H. Taxes", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_HTVA"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPMntFodec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPMntFodec.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt Fodec", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_FODEC_MNT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPMntDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPMntDC.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            ' Consumption duty amount, kept with three decimals like the other amounts.
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt D. Consom.", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_DC_MNT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPMntTVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPMntTVA.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt TVA", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_TVA_MNT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPTauxFodec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPTauxFodec.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Tx Fodec", 110, False, 3)
            ' Rates show two decimals, where the amount columns show three.
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.00"
            dtgvImportFromExcel.Columns(col).Name = "DET_FODEC_TAUX"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPTauxDC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPTauxDC.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Tx Droits Consom.", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.00"
            dtgvImportFromExcel.Columns(col).Name = "DET_DC_TAUX"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtVSPTauxTVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtVSPTauxTVA.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Tx TVA", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.00"
            dtgvImportFromExcel.Columns(col).Name = "DET_TVA_TAUX"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem37.Click
        Try
            Dim col = mouseLocation.ColumnIndex
            ' Gives the column a visible "Non affectée" header and kind 3, while clearing the
            ' template checkbox resets columns with an empty header and kind 1.
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Non affectée", 110, False, 3)
            dtgvImportFromExcel.Columns(col).Name = "NON_AFFECTEE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem40.Click
        Try
            ' With no row selected, nothing is asked and nothing is removed.
            If dtgvImportFromExcel.SelectedRows.Count > 0 Then
                ' Any answer other than Yes leaves the rows untouched.
                Dim dg_decision = MsgBox("Vous êtes sur le point de supprimer toute la sélection. Vouolez-vous continuer?", vbYesNo)
                If dg_decision = vbYes Then
                    ' Walks the selection backwards because each removal shrinks SelectedRows;
                    ' counting upwards would skip rows or step past the end of the collection.
                    For i = dtgvImportFromExcel.SelectedRows.Count - 1 To 0 Step -1
                        ' Selected rows that are hidden are kept; only visible ones are removed.
                        If dtgvImportFromExcel.SelectedRows(i).Visible Then

                            ' RemoveAt needs the row's position in the whole grid, taken from
                            ' Index, not its position within the selection.
                            dtgvImportFromExcel.Rows.RemoveAt(dtgvImportFromExcel.SelectedRows(i).Index)

                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            ' An error part-way through stops the loop; rows already removed stay removed.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub chkModèleQuanelor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkModèleQuanelor.CheckedChanged
        If chkModèleQuanelor.Checked Then
            ' Column 0 is never touched by the template, which starts at column 1; the grid must
            ' have at least 16 columns, or Columns(col) throws and, with no Try here, the
            ' exception leaves the handler.
            Dim col As Integer = 1
            ' Each block below must keep the same header, width, kind and format as the matching
            ' context-menu handler, so both ways of mapping give identical columns.
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Num. Facture", 110, False, 1)
            dtgvImportFromExcel.Columns(col).Name = "DET_FACTURE_NUM"

            col = 2
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Date Facture", 110, False, 2)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "d"
            dtgvImportFromExcel.Columns(col).Name = "DET_FACTURE_DATE"

            col = 3
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Type Identifiant", 110, False, 2)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0"
            dtgvImportFromExcel.Columns(col).Name = "DET_IDENT_TYPE"

            col = 4
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Num. Ident.", 150, False, 2)
            dtgvImportFromExcel.Columns(col).Name = "DET_IDENT_NUM"

            col = 5
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Raison Sociale", 150, False, 1)
            dtgvImportFromExcel.Columns(col).Name = "DET_RAISON"

            col = 6
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Adresse", 200, False, 1)
            dtgvImportFromExcel.Columns(col).Name = "DET_ADRESSE"

            col = 7
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Num. Autorisation", 150, False, 1)
            dtgvImportFromExcel.Columns(col).Name = "DET_AUTORISATION_NUM"

            col = 8
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Date Autorisation", 110, False, 2)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "d"
            dtgvImportFromExcel.Columns(col).Name = "DET_AUTORISATION_DATE"

            col = 9
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt H. Taxes", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_HTVA"

            col = 10
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Tx Fodec", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.00"
            dtgvImportFromExcel.Columns(col).Name = "DET_FODEC_TAUX"

            col = 11
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt Fodec", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_FODEC_MNT"

            col = 12
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Tx Droits Consom.", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.00"
            dtgvImportFromExcel.Columns(col).Name = "DET_DC_TAUX"

            col = 13
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt D. Consom.", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_DC_MNT"

            col = 14
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Tx TVA", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.00"
            dtgvImportFromExcel.Columns(col).Name = "DET_TVA_TAUX"

            col = 15
            GESTION_COLONNES(dtgvImportFromExcel.Columns(col), True, "Mnt TVA", 110, False, 3)
            dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(col).Name = "DET_TVA_MNT"
        Else
            ' Clearing the checkbox resets every column, including those mapped by hand from the
            ' context menu, not just columns 1 to 15.
            For i = 0 To dtgvImportFromExcel.ColumnCount - 1
                GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "", 110, False, 1)
                ' Every column ends with the same Name, NON_AFFECTEE, until it is mapped again.
                dtgvImportFromExcel.Columns(i).Name = "NON_AFFECTEE"
            Next
        End If
    End Sub

    Private Sub CopierLaSélectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierLaSélectionToolStripMenuItem.Click
        ' All the copy work happens in COPIER; this handler adds no error handling of its own.
        COPIER()
    End Sub

End Class
