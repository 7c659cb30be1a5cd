' Maps the columns of the Excel import grid dtgvImportFromExcel to target fields, and handles the
' grid's paste, clear, select-all and delete menu items. Each mapping handler reads the column
' index from mouseLocation when it is clicked and passes that column to
' Mise_En_forme_Grille.GESTION_COLONNES with a caption and width. It may then set a display
' format, and it finally renames the column to a DET_ field name, so the Name records the column's
' role while the header is only what the user sees. The remaining handlers act on the grid as a
' whole, and one button opens frmTypeDonnéesAImporter with this form's ANNEXE value.
Imports CrystalDecisions.Shared

Partial Public Class frmImportExcel
    Inherits System.Windows.Forms.Form

#Region "Click menu contextuel grille 100"

    ''' <summary>
    ''' The column comes from whatever index is stored in mouseLocation, not from sender. An index
    ''' outside the grid's columns, such as -1, makes Columns(i) throw, and the Catch then shows the
    ''' message instead of changing a column.
    ''' </summary>
    Private Sub CntxtA100TypeIdentifiant_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100TypeIdentifiant.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            ' Caption, width 110 and the trailing 2 go straight to GESTION_COLONNES. The mapping
            ' handlers differ only in these arguments, the format string and the final Name.
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Type Identifiant", 110, False, 2)
            ' In .NET custom formats the space is a literal, so 1234 displays as "1 234". The
            ' format only affects numeric cell values, and text cells are shown unchanged.
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0"
            ' The Name is assigned last, so an exception in the earlier steps leaves the column's
            ' previous Name in place.
            dtgvImportFromExcel.Columns(i).Name = "DET_IDENT_TYPE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100NuméroIdentifiant_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100NuméroIdentifiant.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Num. Ident.", 110, False, 2)
            ' No DefaultCellStyle.Format is set here, so the identifier number gets no grouping
            ' space.
            dtgvImportFromExcel.Columns(i).Name = "DET_IDENT_NUM"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100NomPrénom_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100NomPrénom.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Nom & Prénom", 110, False, 1)
            ' DET_RAISON is also the target of the grid-200 handler, which captions it "Raison
            ' Sociale". The stored field name is the same, whichever caption is shown.
            dtgvImportFromExcel.Columns(i).Name = "DET_RAISON"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100Adresse_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100Adresse.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Adresse", 110, False, 1)
            dtgvImportFromExcel.Columns(i).Name = "DET_ADRESSE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100Poste_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100Poste.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Poste", 110, False, 1)
            ' The grid-200 "Activité" handler assigns the same DET_ACTIVITE_POSTE name.
            dtgvImportFromExcel.Columns(i).Name = "DET_ACTIVITE_POSTE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100SitFamiliale_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100SitFamiliale.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Sit. Familiale", 110, False, 2)
            dtgvImportFromExcel.Columns(i).Name = "DET_SIT_FAMILIALE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100Enfants_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100Enfants.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Nb. Enfants", 110, False, 2)
            ' The child count is a whole number, formatted without decimals like the day count.
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0"
            dtgvImportFromExcel.Columns(i).Name = "DET_ENFANTS"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100DateDéut_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100DateDéut.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Date Début", 110, False, 2)
            ' The standard "d" format prints a DateTime in the current culture's short date
            ' pattern. It does nothing for values that are still text.
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "d"
            dtgvImportFromExcel.Columns(i).Name = "DET_DATE_DEBUT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100DateFin_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100DateFin.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Date Fin", 110, False, 2)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "d"
            dtgvImportFromExcel.Columns(i).Name = "DET_DATE_FIN"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Like the money columns, this passes 3 as the last argument, but its format keeps no
    ''' decimals: 31 displays as "31".
    ''' </summary>
    Private Sub CntxtA100NbreJours_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100NbreJours.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Nb. Jours", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0"
            dtgvImportFromExcel.Columns(i).Name = "DET_NOMBRE_JOURS"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100RevenuImposable_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100RevenuImposable.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Rev. Imposable", 110, False, 3)
            ' Three decimals with a literal space: 1234.5 displays as "1 234.500", and 12.34567 is
            ' rounded to "12.346". The '.' shows as the culture's decimal separator.
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_REVENU_IMPOSABLE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100Avantages_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100Avantages.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Avantages en nature", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_AVANTAGES"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100BrutImposable_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100BrutImposable.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Brut Imposable", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_BRUT_IMPOSABLE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100RevenuRéinvesti_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100RevenuRéinvesti.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Rev. Réinvesti", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_REVENU_REINVESTI"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100RetenueRégimeCommun_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100RetenueRégimeCommun.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            ' The header is only "R/S", while the field name spells out DET_RETENUE_COMMUN.
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "R/S", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_RETENUE_COMMUN"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100Retenue20_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100Retenue20.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Retenue 20%", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_RETENUE_20"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA100SalaireNet_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA100SalaireNet.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Salaire Net", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            ' The "Salaire Net" column is stored under DET_MONTANT_NET_SERVI.
            dtgvImportFromExcel.Columns(i).Name = "DET_MONTANT_NET_SERVI"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''''GRILLE 200 : ATT/PEN
    Private Sub CntxtA200TypeIdentifiant_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA200TypeIdentifiant.Click
        ' Same steps and field name as the grid-100 identifier type handler, so either menu
        ' produces an identical column.
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Type Identifiant", 110, False, 2)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0"
            dtgvImportFromExcel.Columns(i).Name = "DET_IDENT_TYPE"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA200NuméroIdentifiant_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA200NuméroIdentifiant.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Num. Ident.", 110, False, 2)
            dtgvImportFromExcel.Columns(i).Name = "DET_IDENT_NUM"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA200NomPrénom_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA200NomPrénom.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Raison Sociale", 110, False, 1)
            dtgvImportFromExcel.Columns(i).Name = "DET_RAISON"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Click menu contextuel grille 202 revenu non salarié"
    Private Sub CntxtA200PosteActivité_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA200PosteActivité.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            ' Assigns the same DET_ACTIVITE_POSTE field as the grid-100 "Poste" handler, under a
            ' different caption.
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Activité", 110, False, 1)
            dtgvImportFromExcel.Columns(i).Name = "DET_ACTIVITE_POSTE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA202MntHonorires15_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA202MntHonorires15.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Honoraire 15%", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            ' Every A202 amount handler assigns DET_MONTANT_BRUT. Only the caption shows which
            ' kind of gross amount the column holds, so mapping two of these in one grid gives
            ' both columns the same Name.
            dtgvImportFromExcel.Columns(i).Name = "DET_MONTANT_BRUT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA202MntCommissions15_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA202MntCommissions15.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Commissions 15%", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_MONTANT_BRUT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA202MntCourtage15_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA202MntCourtage15.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Courtages 15%", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_MONTANT_BRUT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA202Loyers15_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA202Loyers15.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Loyers 15%", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_MONTANT_BRUT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CntxtA202MntRémunérationsActivitésNonCommerciales15_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA202MntRémunérationsActivitésNonCommerciales15.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            ' Width 150 instead of 110, so the longer caption fits.
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Rémun. Act. N. Commerc. 15%", 150, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_MONTANT_BRUT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub CntxtA202HONO5_Click(sender As System.Object, e As System.EventArgs) Handles CntxtA202HONO5.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            ' Same field and format as the 15% amounts; only the caption marks the 5% case.
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Honoraire Régime réel 5%", 110, False, 3)
            dtgvImportFromExcel.Columns(i).DefaultCellStyle.Format = "# ##0.000"
            dtgvImportFromExcel.Columns(i).Name = "DET_MONTANT_BRUT"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#End Region

#Region "Formalité"

    Private Sub btnFormatDonnées_Click(sender As System.Object, e As System.EventArgs) Handles btnFormatDonnées.Click
        ' ANNEXE is copied before Show, so the value is already on the other form when it is
        ' displayed. Show is modeless, so this form stays usable while it is open.
        frmTypeDonnéesAImporter.ANNEXE = ANNEXE
        frmTypeDonnéesAImporter.Show()
    End Sub

    ''' <summary>
    ''' Marks the chosen column as not mapped by giving it the name NON_AFFECTEE.
    ''' </summary>
    Private Sub NePasAffecterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NePasAffecterToolStripMenuItem.Click
        Try
            Dim i As Integer
            i = mouseLocation.ColumnIndex
            ' A column mapped earlier keeps its old DefaultCellStyle.Format here, because only the
            ' caption, width and Name are changed.
            Call Mise_En_forme_Grille.GESTION_COLONNES(dtgvImportFromExcel.Columns(i), True, "Non affectée", 110, False, 3)
            dtgvImportFromExcel.Columns(i).Name = "NON_AFFECTEE"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


#Region "clic menu context grille200 ATT/PEN"
    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Try

            ' COLLER is called first, so if it throws, the Cancel button text is not changed.
            COLLER()

            ' The & makes "A" the button's keyboard mnemonic (Alt+A).
            btnAnnuler.Text = "&Annuler"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try

            ' Rows are cleared before columns. This needs an unbound grid without the new-row
            ' line, because RowCount cannot be set to zero otherwise. In that case the Catch
            ' reports the error and the columns stay in place.
            dtgvImportFromExcel.RowCount = 0
            ' Dropping every column also drops their DET_ names, so all the mappings have to be
            ' chosen again after new data arrives.
            dtgvImportFromExcel.ColumnCount = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            ' With nothing selected, no prompt is shown and nothing happens.
            If dtgvImportFromExcel.SelectedRows.Count > 0 Then
                Dim reponse As Integer
                ' MsgBox returns a MsgBoxResult, which is stored as an Integer and compared with
                ' vbYes. Any other answer, including closing the box, deletes nothing.
                reponse = MsgBox("Vous êtes sur le point de supprimer toute la sélection. Vouolez-vous continuer?", vbYesNo)

                If reponse = vbYes Then
                    ' The upper bound is read once. Each removal drops one row from SelectedRows
                    ' while i falls by one, so i stays below the shrinking count. For example,
                    ' three selected rows are visited at i = 2, 1 and 0.
                    For i = dtgvImportFromExcel.SelectedRows.Count - 1 To 0 Step -1
                        ' Selected rows that are hidden are skipped, so only rows the user can see
                        ' are deleted.
                        If dtgvImportFromExcel.SelectedRows(i).Visible Then
                            ' SelectedRows(i).Index converts the selection position to the row's
                            ' position in Rows. If one removal fails, for instance on the new-row
                            ' line, the Catch reports it and the rows already removed stay gone.
                            dtgvImportFromExcel.Rows.RemoveAt(dtgvImportFromExcel.SelectedRows(i).Index)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Try
            Dim objRow As DataGridViewRow
            ' Sets Selected on each row one at a time, including hidden rows. The delete item
            ' above then leaves those hidden rows alone through its Visible check.
            For Each objRow In dtgvImportFromExcel.Rows
                objRow.Selected = True
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Same steps as the first paste item: COLLER, then the button caption. An exception from
    ''' COLLER leaves the caption unchanged.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Try

            COLLER()

            btnAnnuler.Text = "&Annuler"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Try

            ' Same order and preconditions as the other clear item: rows first, then columns. If
            ' the row reset throws, the column reset is skipped.
            dtgvImportFromExcel.RowCount = 0
            dtgvImportFromExcel.ColumnCount = 0

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem7.Click
        Try
            ' Same confirm-then-delete sequence as the other delete item; an empty selection skips
            ' the prompt.
            If dtgvImportFromExcel.SelectedRows.Count > 0 Then
                Dim reponse As Integer
                reponse = MsgBox("Vous êtes sur le point de supprimer toute la sélection. Vouolez-vous continuer?", vbYesNo)

                If reponse = vbYes Then
                    ' Counting down from the count read at the start keeps i valid as each removed
                    ' row leaves the selection.
                    For i = dtgvImportFromExcel.SelectedRows.Count - 1 To 0 Step -1
                        ' Hidden selected rows are left in the grid.
                        If dtgvImportFromExcel.SelectedRows(i).Visible Then
                            dtgvImportFromExcel.Rows.RemoveAt(dtgvImportFromExcel.SelectedRows(i).Index)
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripMenuItem32_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem32.Click
        Try
            Dim objRow As DataGridViewRow
            ' Selects every row, hidden ones included, so a following delete removes all visible
            ' rows.
            For Each objRow In dtgvImportFromExcel.Rows
                objRow.Selected = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

#End Region

End Class
