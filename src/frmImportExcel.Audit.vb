Partial Public Class frmImportExcel
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Audits the visible rows of dtgvImportFromExcel according to ANNEXE. It first checks that the
    ''' required headers exist. Then, for each row, it writes at most one message in the trailing
    ''' Commentaire column and colours the row red (rejected), green (kept, with a value announced
    ''' as replaced) or blue (valid). Finally it enables btnImporterDonnées. No data cell is
    ''' modified here; only the comment column and row colours change.
    ''' </summary>
    Private Sub btnAuditerLIgnes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuditerLIgnes.Click
        ' One Try covers every annex branch, so an exception from a cell conversion, a date bound
        ' or the DET_FACTURE_DATE lookup jumps straight to the single Catch at the end and skips
        ' the rest of that branch, including the enabling of btnImporterDonnées.
        Try
            ' The annex branches are separate If blocks tested in turn, and ANNEXE matches at most
            ' one of them. Any other value passes through with nothing checked, no message and the
            ' import button untouched.
            If ANNEXE = "A1" Then
                ' Each flag turns True when a column with the matching header is found anywhere in
                ' the grid; column order does not matter for this check, and a header found twice
                ' simply sets its flag twice.
                Dim TypeIdentifiantExiste As Boolean = False
                Dim NumIdentifiantExiste As Boolean = False
                Dim NomPrenomExiste As Boolean = False
                Dim AdresseExiste As Boolean = False
                Dim PosteExiste As Boolean = False
                Dim SituFamExiste As Boolean = False
                Dim RevImpExiste As Boolean = False
                Dim RSExiste As Boolean = False

                ' Header text must match exactly, accents and spacing included; a header that
                ' differs by one character counts as missing. Extra columns are allowed and are
                ' ignored below unless their header appears in a Case.
                For Each Column As DataGridViewColumn In dtgvImportFromExcel.Columns
                    Select Case Column.HeaderText
                        Case "Type Identifiant"
                            TypeIdentifiantExiste = True
                        Case "Num. Ident."
                            NumIdentifiantExiste = True
                        Case "Nom & Prénom"
                            NomPrenomExiste = True
                        Case "Poste"
                            PosteExiste = True
                        Case "Adresse"
                            AdresseExiste = True
                        Case "Sit. Familiale"
                            SituFamExiste = True
                        Case "Rev. Imposable"
                            RevImpExiste = True
                        Case "R/S"
                            RSExiste = True
                    End Select
                Next Column

                ' All eight listed columns are required. "Nb. Enfants", the two dates, "Nb. Jours"
                ' and the remaining amounts are optional and are validated only when present.
                If (AdresseExiste = False Or _
                    NumIdentifiantExiste = False Or _
                    RSExiste = False Or _
                    RevImpExiste = False Or _
                    NomPrenomExiste = False Or _
                    PosteExiste = False Or _
                    SituFamExiste = False Or _
                    TypeIdentifiantExiste = False) Then
                    ' The message always lists all eight required headers, not only the missing
                    ' ones, so the user has to compare the list with the grid to see which header
                    ' was not found.
                    MsgBox("Les colonnes ci-dessous doivent obligatoirement exister dans les données à importer :" & vbCrLf & vbCrLf & _
                           "- Type Identifiant" & vbCrLf & _
                           "- Num. Ident." & vbCrLf & _
                           "- Nom & Prénom" & vbCrLf & _
                           "- Poste" & vbCrLf & _
                           "- Adresse" & vbCrLf & _
                           "- Sit. Familiale" & vbCrLf & _
                           "- Rev. Imposable" & vbCrLf & _
                           "- R/S")
                    ' The grid and the import button are left as they were, and no row is
                    ' coloured.
                    Exit Sub
                End If

                ' The comment column is found by checking only the last column. Every message
                ' below is written to ColumnCount - 1, so this column must stay last; a column
                ' placed after it would receive the messages instead. Re-running the audit reuses
                ' the column rather than adding a second one.
                If dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).HeaderText <> "Commentaire" Then
                    ' The column is added only after the header check passed, so a rejected layout
                    ' leaves the grid unchanged. Its header matches no Case below, so the per-row
                    ' loop passes over it.
                    dtgvImportFromExcel.Columns.Add("COMMENTAIRE", "Commentaire")
                    ' DisplayedCells sizes the comment column to its header and to the messages in
                    ' rows currently on screen, so its width follows the longest visible message
                    ' rather than all of them.
                    dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If

                ' Rows.Count includes hidden rows. They advance the progress bar but are not
                ' audited, and they keep any earlier colour and comment.
                For intRowIndex As Integer = 0 To dtgvImportFromExcel.Rows.Count - 1
                    ' Progress is a percentage based on the 1-based row position, and the Double
                    ' result is rounded on assignment to the Integer Value. With 3 rows it steps
                    ' 33.3 → 33, 66.7 → 67, then exactly 100 on the last row, so it never exceeds
                    ' 100. Rounding is to even: with 8 rows the first step, 12.5, becomes 12.
                    Me.ProgressBar1.Value = ((intRowIndex + 1) / dtgvImportFromExcel.Rows.Count) * 100

                    If dtgvImportFromExcel.Rows(intRowIndex).Visible = True Then
                        ' The flags are reset for each row. A row that failed a previous audit and
                        ' now passes turns blue and loses its old comment.
                        Dim LaLigneEstRejetee As Boolean = False
                        Dim CetteLigneMiseAJour As Boolean = False
                        ' LaLigneEtaitMiseAJour is set only by the adjustment cases, which do not
                        ' leave the column loop, so a row can be flagged for adjustment and then
                        ' rejected by a later column or by the cumulative test; red then wins.
                        Dim LaLigneEtaitMiseAJour As Boolean = False
                        ' Both totals start at 0 on each row, so amounts read on one row never
                        ' reach the next row's cumulative test.
                        Dim TotRetenue20 As Double = 0
                        Dim TotRetenueA50 As Double = 0

                        ' Columns are visited in grid order, and the first rejection ends the row
                        ' with Exit For, so the comment names the leftmost failing column.
                        ' Adjustments use Exit Select instead, so the loop goes on and a later
                        ' adjustment or rejection overwrites the earlier message. Only one message
                        ' per row survives.
                        For intColIndex As Integer = 0 To dtgvImportFromExcel.Columns.Count - 1
                            ' Dispatch is by header text, not by position or column Name, so the
                            ' columns may come in any order; two columns with the same header are
                            ' both checked, left to right.
                            Select Case dtgvImportFromExcel.Columns(intColIndex).HeaderText
                                Case "Type Identifiant"
                                    ' The cell object is compared late-bound with a string, so a
                                    ' cell holding the number 2 also matches "2". This annex
                                    ' accepts only types 2 and 3.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "2" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "3" Then
                                        ' Every rejection below follows this pattern: set the flag
                                        ' that decides the red colour, write the one message the
                                        ' row will show, then leave the column loop.
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Type Identifiant' doit être égal à 2 ou à 3 (CIN/Passeport)."
                                        ' Exit For leaves only the column loop; the row still goes
                                        ' through the cumulative test and the colouring after it.
                                        Exit For
                                    End If
                                ' A1 only checks that an identifier is present; unlike the other
                                ' annexes it never tests the identifier's structure against its
                                ' type.
                                Case "Num. Ident."
                                    ' A cell whose Value is Nothing also compares equal to ""
                                    ' here, so blank cells are caught; text made only of spaces is
                                    ' not.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' ne doit pas être vide."
                                        Exit For
                                    End If
                                ' Nom & Prénom, Adresse and Poste use the same presence test as
                                ' Num. Ident.; when several are blank, the one named in the
                                ' comment depends on their order in the grid.
                                Case "Nom & Prénom"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Nom & Prénom' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Adresse"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Adresse' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Poste"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Poste' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Sit. Familiale"
                                    ' An empty cell compares unequal to all four values and
                                    ' rejects the row; a numeric cell holding 1 to 4 passes, as
                                    ' with Type Identifiant.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "1" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "2" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "3" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "4" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Situation Familiale' doit être égal à 1 / 2 / 3 ou 4."
                                        Exit For
                                    End If
                                Case "Nb. Enfants"
                                    ' Int32.TryParse accepts any whole number, including 0 and
                                    ' negative values, so those pass with no message; text such as
                                    ' 2.5 fails and gives the green message.
                                    Dim nb_Enfants As Integer = 0
                                    ' Only the message and the green mark are produced; the cell
                                    ' keeps its unparsable value, and no 0 is written here. An
                                    ' empty cell fails the parse and is flagged the same way.
                                    If Int32.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, nb_Enfants) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Nb. Enfants' va être remplacé par '0'."
                                        Exit Select
                                    End If
                                Case "Date Début"
                                    ' The bounds are built by converting a day-first string,
                                    ' ending with the My.Settings.lblExercice_En_Cours value,
                                    ' under the current culture. They convert only where the
                                    ' culture reads day before month. Otherwise the conversion
                                    ' throws, the outer Catch shows the error and the audit stops
                                    ' at this row.
                                    Dim DeDate As Date = "01/01/" & My.Settings.lblExercice_En_Cours
                                    ' If the setting holds a four-digit year, the bounds are
                                    ' midnight on the first and on the last day of that year; both
                                    ' are rebuilt for every row that reaches this column.
                                    Dim AuDate As Date = "31/12/" & My.Settings.lblExercice_En_Cours

                                    Dim DateDebut As Date = Now.Date
                                    ' An unparsable start date is only an adjustment (green), but
                                    ' a parsable one outside the year is a rejection (red).
                                    If Date.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, DateDebut) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        ' DeDate is turned into text by the implicit
                                        ' Date-to-String conversion, which drops the time of day
                                        ' for a midnight value, so the message shows only the
                                        ' date.
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Date Début' sera remplacé par : " & DeDate
                                        Exit Select
                                    Else
                                        ' Both bounds are inclusive, and the comparison uses full
                                        ' date-time values. A value on the last day of the year
                                        ' that carries a time of day is later than AuDate, which
                                        ' is midnight, and is rejected.
                                        If CDate(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value) < DeDate Or _
                                            CDate(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value) > AuDate Then
                                            LaLigneEstRejetee = True
                                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Date Début' doit être incluse dans l'intervalle de l'exercice en-cours."
                                            Exit For
                                        End If
                                    End If

                                Case "Date Fin"
                                    ' The same year bounds are rebuilt here, with the same culture
                                    ' precondition as for Date Début.
                                    Dim DeDate As Date = "01/01/" & My.Settings.lblExercice_En_Cours
                                    Dim AuDate As Date = "31/12/" & My.Settings.lblExercice_En_Cours
                                    Dim DateFin As Date = Now.Date
                                    If Date.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, DateFin) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        ' The announced replacement is AuDate formatted by the
                                        ' current culture; nothing is written to the cell.
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Date Fin' sera remplacé par : " & AuDate
                                        Exit Select
                                    Else
                                        ' This is the same inclusive date-time comparison as for
                                        ' Date Début.
                                        If CDate(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value) < DeDate Or _
                                            CDate(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value) > AuDate Then
                                            ' Date Début and Date Fin are each checked only
                                            ' against the year; nothing compares them with each
                                            ' other, so an end date earlier than the start date
                                            ' passes when both lie in the year.
                                            LaLigneEstRejetee = True
                                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Date Fin' doit être incluse dans l'intervalle de l'exercice en-cours."
                                            Exit For
                                        End If
                                    End If

                                Case "Nb. Jours"
                                    Dim nbre_jours As Integer = 0
                                    ' As with Nb. Enfants, only the parse is checked: any whole
                                    ' number passes, with no lower or upper limit on the number of
                                    ' days.
                                    If Int32.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, nbre_jours) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        ' As with Nb. Enfants, the message announces 312, but the
                                        ' cell itself is left as it is.
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Nbre de jours' sera remplacé par '312'."
                                        Exit Select
                                    End If
                                Case "Rev. Imposable"
                                    Dim Rev_Imp As Double = 0
                                    ' Revenu Imposable and R/S are the only A1 amounts whose parse
                                    ' failure rejects the row; the other amounts only flag it
                                    ' green.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, Rev_Imp) = False Then
                                        ' Rev. Imposable is one of the eight required headers, so
                                        ' every audited row reaches this test unless a column
                                        ' further left has already rejected it.
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Revenu Imposable' doit être de type double."
                                        Exit For
                                    End If
                                Case "Avantages en nature"
                                    ' The three optional amounts from here to Rev. Réinvesti keep
                                    ' nothing from their parse; their values are not stored, added
                                    ' up or compared with Rev. Imposable.
                                    Dim Avant_en_Nature As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, Avant_en_Nature) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Avantages en nature' sera remplacé par '0,000'."
                                        Exit Select
                                    End If
                                Case "Brut Imposable"
                                    Dim Brt_Imposable As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, Brt_Imposable) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        ' The announced sum is not computed here; the row is only
                                        ' marked green with this text.
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Mnt Brut Imposable' sera remplacé par la somme du revenu imposable et des avantages en nature."
                                        Exit Select
                                    End If
                                Case "Rev. Réinvesti"
                                    Dim Rev_Reinvesti As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, Rev_Reinvesti) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Revenu Réinvesti' sera remplacé par '0,000'."
                                        Exit Select
                                    End If
                                Case "R/S"
                                    ' The R/S amount feeds TotRetenueA50, and Retenue 20% feeds
                                    ' TotRetenue20. Both stay 0 when their column is absent, fails
                                    ' to parse, or is never reached because the row was rejected
                                    ' earlier.
                                    Dim Servi_20 As Double = 0
                                    ' Servi_20 only carries the parse result; the amount kept for
                                    ' the cumulative test is read from the cell again on the Else
                                    ' branch.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, Servi_20) = False Then
                                        ' R/S is required, so an empty R/S cell rejects the row,
                                        ' while a 0 passes and leaves TotRetenueA50 at 0.
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Retenue à la source' doit être de type double."
                                        Exit For
                                    Else
                                        ' The cell object is converted to Double again on
                                        ' assignment, under the same culture rules as the TryParse
                                        ' that just succeeded.
                                        TotRetenueA50 = dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value
                                    End If

                                Case "Retenue 20%"
                                    Dim Ret20 As Double = 0
                                    ' Unlike R/S, an unreadable Retenue 20% only turns the row
                                    ' green and leaves TotRetenue20 at 0, so on its own it cannot
                                    ' bring about the cumulative rejection.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, Ret20) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Retenue de 20%' sera remplacé par '0,000'."
                                        Exit Select
                                    Else
                                        ' A readable value is kept whatever its sign; it matters
                                        ' only to the cumulative test after the column loop.
                                        TotRetenue20 = dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value
                                    End If
                                Case "Redevance"
                                    Dim Redev As Double = 0
                                    ' Redevance is only parsed; its value is not kept for the
                                    ' cumulative test, so a row carrying both a Redevance and an
                                    ' R/S amount is not flagged for it.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, Redev) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Redevance' sera remplacé par '0,000'."
                                        Exit Select
                                    End If
                                Case "Salaire Net"
                                    Dim Sal_Net As Double = 0
                                    ' A readable Salaire Net passes whatever its value; it is not
                                    ' checked against Brut Imposable or the withholdings.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, Sal_Net) = False Then
                                        LaLigneEtaitMiseAJour = True
                                        ' The announced difference is not computed here; the row
                                        ' is only marked green with this text.
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Salaire Net' va être remplacé par la différence entre le brut imposable et la somme des retenues à la source."
                                        Exit Select
                                    End If
                            End Select
                        Next intColIndex

                        ' This runs after the column loop even for rows already rejected. Only
                        ' strictly positive amounts count, so a zero or negative value in either
                        ' column never triggers it. When both amounts were read before a later
                        ' column rejected the row, this message replaces that rejection's text.
                        If TotRetenueA50 > 0 Then
                            If TotRetenue20 > 0 Then
                                ' Example: R/S 150 and Retenue 20% 40 on the same row give two
                                ' totals above 0, so the row turns red with this message even when
                                ' every field passed; with Retenue 20% at 0 it stays blue if
                                ' nothing else fails.
                                LaLigneEstRejetee = True
                                dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Cumul de deux types de Retenues sur une même ligne."
                            End If
                        End If

                        ' Red takes precedence over green, and green over blue. Only blue rows
                        ' have their comment cleared; red and green rows keep the last message
                        ' written.
                        If LaLigneEstRejetee = True Then
                            ' The colour is set on the row's DefaultCellStyle, so it applies to
                            ' the row's cells, the comment cell included, and replaces any colour
                            ' left by an earlier audit.
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
                        ElseIf LaLigneEtaitMiseAJour = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Green
                        Else
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Blue
                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = ""
                        End If
                    End If
                Next intRowIndex
                ' The button is enabled once every visible row has been checked, however many rows
                ' are red. Rejected rows stay in the grid and are told apart only by colour and
                ' comment. The button is not touched when a column is missing or an exception
                ' aborts the loop.
                btnImporterDonnées.Enabled = True
            End If

            ' A2 differs from A1 in its fields, Raison Sociale and Activité in place of Nom &
            ' Prénom and Poste, in testing the identifier's structure, and in requiring every
            ' amount column present to parse.
            If ANNEXE = "A2" Then
                Dim TypeIdentifiantExiste As Boolean = False
                Dim NumIdentifiantExiste As Boolean = False
                Dim RaisonSocialeExiste As Boolean = False
                Dim ActiviteExiste As Boolean = False
                Dim AdresseExiste As Boolean = False
                Dim Cur_Col_Montant_Brut_Trouvee As Boolean = False
                Dim Ret_Sr_Existe As Boolean = False
                Dim NetServiExiste As Boolean = False

                For Each Column As DataGridViewColumn In dtgvImportFromExcel.Columns
                    Select Case Column.HeaderText
                        Case "Type Identifiant"
                            TypeIdentifiantExiste = True
                        Case "Num. Ident."
                            NumIdentifiantExiste = True
                        Case "Raison Sociale"
                            RaisonSocialeExiste = True
                        Case "Activité"
                            ActiviteExiste = True
                        Case "Adresse"
                            AdresseExiste = True
                        ' Any one of these base-amount columns satisfies the header check. The
                        ' list must match the per-row Case below; otherwise a column would count
                        ' as present here but go unchecked there, or the reverse.
                        Case "Honoraire 15%", _
                            "Commissions 15%", "Courtages 15%", "Loyers 15%", "Rémun. Act. N. Commerc. 15%", _
                            "Honoraire Régime réel 5%", "Jetons de présence 20%", "Salariés occasionnels 15%", _
                            "Plus-value immobilière 2,5%", "Loyers des hôtels 5%", "Rémunérations Artistes et créateurs 5%", "Honoraire Bur. Etud. Export 2,5%"
                            Cur_Col_Montant_Brut_Trouvee = True
                        Case "R/S opérée"
                            ' R/S opérée and Mnt. Net Servi are required through their own flags
                            ' here, yet in the per-row loop they share the base amounts' parse
                            ' test.
                            Ret_Sr_Existe = True
                        Case "Mnt. Net Servi"
                            NetServiExiste = True

                    End Select
                Next Column

                ' The base-amount requirement is met by a single column, while every other flag
                ' stands for exactly one header.
                If (AdresseExiste = False Or _
                    NumIdentifiantExiste = False Or _
                    Cur_Col_Montant_Brut_Trouvee = False Or _
                    Ret_Sr_Existe = False Or _
                    RaisonSocialeExiste = False Or _
                    ActiviteExiste = False Or _
                    NetServiExiste = False Or _
                    TypeIdentifiantExiste = False) Then
                    ' Unlike A1, the message does not list the base-amount headers; the twelve
                    ' accepted texts appear only in the Case lists of this branch.
                    MsgBox("Les colonnes ci-dessous doivent obligatoirement exister dans les données à importer :" & vbCrLf & vbCrLf & _
                           "- Type Identifiant" & vbCrLf & _
                           "- Num. Ident." & vbCrLf & _
                           "- Raison Sociale" & vbCrLf & _
                           "- Activité" & vbCrLf & _
                           "- Adresse" & vbCrLf & _
                           "- Une des colonnes d'assiette - Montant Brut" & vbCrLf & _
                           "- Retenue à la source" & vbCrLf & _
                           "- Montant Net Servi")
                    ' Each annex is a separate If and ANNEXE can match only one of them, so
                    ' leaving the Sub here skips nothing else that would have run.
                    Exit Sub
                End If

                ' The Commentaire column is found or added by the same last-column rule as A1,
                ' again only after the header check has passed.
                If dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).HeaderText <> "Commentaire" Then
                    dtgvImportFromExcel.Columns.Add("COMMENTAIRE", "Commentaire")
                    dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If

                For intRowIndex As Integer = 0 To dtgvImportFromExcel.Rows.Count - 1
                    Me.ProgressBar1.Value = ((intRowIndex + 1) / dtgvImportFromExcel.Rows.Count) * 100

                    If dtgvImportFromExcel.Rows(intRowIndex).Visible = True Then
                        Dim LaLigneEstRejetee As Boolean = False
                        ' LaLigneEtaitMiseAJour is never set in this branch, so rows end only red
                        ' or blue.
                        Dim LaLigneEtaitMiseAJour As Boolean = False

                        ' The column loop follows A1's dispatch, but amounts are only parsed,
                        ' never kept, so no cumulative test follows it.
                        For intColIndex As Integer = 0 To dtgvImportFromExcel.Columns.Count - 1
                            Select Case dtgvImportFromExcel.Columns(intColIndex).HeaderText
                                Case "Type Identifiant"
                                    ' Types 1 to 4 are accepted here, unlike A1, which accepts
                                    ' only 2 and 3.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "1" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "2" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "3" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "4" Then
                                        ' A type outside 1 to 4, an empty cell included, rejects
                                        ' the row here before the identifier is examined, provided
                                        ' this column lies to the left of Num. Ident.
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Type Identifiant' doit être égal à 1, 2, 3 ou à 4 (M.F / CIN / Passeport / Autre)."
                                        Exit For
                                    End If
                                Case "Num. Ident."
                                    ' The type value is read raw here. If the Type Identifiant
                                    ' column sits to the right of Num. Ident., this test runs
                                    ' before the type has been checked.
                                    Try
                                        ' The identifier structure is tested from cells looked up
                                        ' by column Name ("DET_IDENT_TYPE", "DET_IDENT_NUM"), not
                                        ' by header text, so the grid must carry columns with
                                        ' those names. A missing name throws inside the Try and
                                        ' reaches the Catch. That rejects the row with the same
                                        ' message as a failed structure test, so a mis-named
                                        ' column makes every row look like it has a bad
                                        ' identifier.
                                        LaLigneEstRejetee = Not TestMatriculeFiscal.TEST_STRUCTURE_MF_COMPLETE(dtgvImportFromExcel.Item("DET_IDENT_TYPE", intRowIndex).Value, dtgvImportFromExcel.Item("DET_IDENT_NUM", intRowIndex).Value)
                                        ' The flag is assigned rather than combined, but it can
                                        ' only have been False here, because every earlier
                                        ' rejection already left the loop. For type 2, 12345678
                                        ' passes and 1234567 fails the eight-digit pattern.
                                        If LaLigneEstRejetee = True Then
                                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                            Exit For
                                        End If
                                    Catch
                                        ' This Catch takes every exception raised in its Try, not
                                        ' only a missing column Name, so none of them reaches the
                                        ' outer Catch or stops the audit.
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                        Exit For
                                    End Try
                                Case "Raison Sociale"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Nom & Prénom' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Adresse"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Adresse' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Activité"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Poste' ne doit pas être vide."
                                        Exit For
                                    End If
                                ' Every base-amount column present is parsed, not just one. An
                                ' empty cell fails Double.TryParse, hence the advice to enter
                                ' zeros. Amounts are not added up or compared with R/S opérée or
                                ' Mnt. Net Servi.
                                Case "Honoraire 15%", _
                                    "Commissions 15%", "Courtages 15%", "Loyers 15%", "Rémun. Act. N. Commerc. 15%", _
                                    "Honoraire Régime réel 5%", "Jetons de présence 20%", "Salariés occasionnels 15%", _
                                    "Plus-value immobilière 2,5%", "Loyers des hôtels 5%", "Rémunérations Artistes et créateurs 5%", "Honoraire Bur. Etud. Export 2,5%", _
                                    "R/S opérée", "Mnt. Net Servi"
                                    Dim mnt_double As Double = 0
                                    ' Double.TryParse reads the text under the current culture: a
                                    ' value written with the other decimal mark may fail, or,
                                    ' where the comma is the group separator, be read as another
                                    ' number, so 1,5 becomes 15.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mnt_double) = False Then
                                        LaLigneEstRejetee = True
                                        ' The column is named from its header text, so this one
                                        ' message serves all fourteen headers of this Case.
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs '" & dtgvImportFromExcel.Columns(intColIndex).HeaderText & "' doit être de type double. Remplacez les champs vides par des 0"
                                        Exit For
                                    End If
                            End Select
                        Next intColIndex

                        If LaLigneEstRejetee = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
                        ElseIf LaLigneEtaitMiseAJour = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Green
                        Else
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Blue
                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = ""
                        End If
                    End If
                Next intRowIndex
                ' The button is enabled before the width reset below; if the row loop throws,
                ' neither line runs.
                btnImporterDonnées.Enabled = True
                ' Setting the mode again also covers a Commentaire column that was reused from an
                ' earlier audit rather than added in this run.
                dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If

            ' A3 keeps A2's rules and messages; only the base-amount headers change, to three
            ' interest columns.
            If ANNEXE = "A3" Then
                Dim TypeIdentifiantExiste As Boolean = False
                Dim NumIdentifiantExiste As Boolean = False
                Dim RaisonSocialeExiste As Boolean = False
                Dim ActiviteExiste As Boolean = False
                Dim AdresseExiste As Boolean = False
                Dim CurRsColMntBrutTrouve As Boolean = False
                Dim RsRetenueSourceExiste As Boolean = False
                Dim NetServiExiste As Boolean = False

                For Each Column As DataGridViewColumn In dtgvImportFromExcel.Columns
                    Select Case Column.HeaderText
                        Case "Type Identifiant"
                            TypeIdentifiantExiste = True
                        Case "Num. Ident."
                            NumIdentifiantExiste = True
                        Case "Raison Sociale"
                            RaisonSocialeExiste = True
                        Case "Activité"
                            ActiviteExiste = True
                        Case "Adresse"
                            AdresseExiste = True
                        Case "Int. Cpt. Spéciaux d'épargne 20%", "Int. Autres Cap. MObiliers 20%", "Int. Bques non établies 5%"
                            ' Any one of the three interest headers is enough for the base-amount
                            ' requirement.
                            CurRsColMntBrutTrouve = True
                        Case "R/S opérée"
                            RsRetenueSourceExiste = True
                        Case "Mnt. Net Servi"
                            NetServiExiste = True

                    End Select
                Next Column

                ' The same eight flags are tested as in A2, and any missing one stops the audit
                ' with the list below.
                If (AdresseExiste = False Or _
                    NumIdentifiantExiste = False Or _
                    CurRsColMntBrutTrouve = False Or _
                    RsRetenueSourceExiste = False Or _
                    RaisonSocialeExiste = False Or _
                    ActiviteExiste = False Or _
                    NetServiExiste = False Or _
                    TypeIdentifiantExiste = False) Then
                    MsgBox("Les colonnes ci-dessous doivent obligatoirement exister dans les données à importer :" & vbCrLf & vbCrLf & _
                           "- Type Identifiant" & vbCrLf & _
                           "- Num. Ident." & vbCrLf & _
                           "- Raison Sociale" & vbCrLf & _
                           "- Activité" & vbCrLf & _
                           "- Adresse" & vbCrLf & _
                           "- Une des colonnes d'assiette - Montant Brut" & vbCrLf & _
                           "- Retenue à la source" & vbCrLf & _
                           "- Montant Net Servi")
                    Exit Sub
                End If

                If dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).HeaderText <> "Commentaire" Then
                    dtgvImportFromExcel.Columns.Add("COMMENTAIRE", "Commentaire")
                    dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If

                For intRowIndex As Integer = 0 To dtgvImportFromExcel.Rows.Count - 1
                    Me.ProgressBar1.Value = ((intRowIndex + 1) / dtgvImportFromExcel.Rows.Count) * 100

                    If dtgvImportFromExcel.Rows(intRowIndex).Visible = True Then
                        Dim LaLigneEstRejetee As Boolean = False
                        ' As in A2, only red or blue results are possible here.
                        Dim LaLigneEtaitMiseAJour As Boolean = False

                        For intColIndex As Integer = 0 To dtgvImportFromExcel.Columns.Count - 1
                            Select Case dtgvImportFromExcel.Columns(intColIndex).HeaderText
                                Case "Type Identifiant"
                                    ' Types 1 to 4 pass here as in A2; a type-1 identifier then
                                    ' faces the full key check in the Num. Ident. case.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "1" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "2" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "3" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "4" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Type Identifiant' doit être égal à 1, 2, 3 ou à 4 (M.F / CIN / Passeport / Autre)."
                                        Exit For
                                    End If
                                Case "Num. Ident."
                                    Try
                                        ' This uses the same lookup by column Name as in A2. A
                                        ' missing DET_IDENT_TYPE or DET_IDENT_NUM column rejects
                                        ' every row through the Catch.
                                        LaLigneEstRejetee = Not TestMatriculeFiscal.TEST_STRUCTURE_MF_COMPLETE(dtgvImportFromExcel.Item("DET_IDENT_TYPE", intRowIndex).Value, dtgvImportFromExcel.Item("DET_IDENT_NUM", intRowIndex).Value)
                                        ' For a type-1 row, 1234567/R/A/M/000 passes once its
                                        ' slashes are removed, while dropping its last digit
                                        ' breaks the thirteen-character pattern and rejects the
                                        ' row.
                                        If LaLigneEstRejetee = True Then
                                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                            Exit For
                                        End If
                                    Catch
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                        Exit For
                                    End Try
                                Case "Raison Sociale"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Nom & Prénom' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Adresse"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Adresse' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Activité"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Poste' ne doit pas être vide."
                                        Exit For
                                    End If
                                ' Each of these columns that is present must parse as a number; an
                                ' empty cell rejects the row.
                                Case "Int. Cpt. Spéciaux d'épargne 20%", "Int. Autres Cap. MObiliers 20%", "Int. Bques non établies 5%", "R/S opérée", "Mnt. Net Servi"
                                    Dim mnt_double As Double = 0
                                    ' A negative amount such as -10 parses and passes; no sign or
                                    ' range is checked for any of these columns.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mnt_double) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs '" & dtgvImportFromExcel.Columns(intColIndex).HeaderText & "' doit être de type double. Remplacez les champs vides par des 0"
                                        Exit For
                                    End If
                            End Select
                        Next intColIndex

                        If LaLigneEstRejetee = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
                        ElseIf LaLigneEtaitMiseAJour = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Green
                        Else
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Blue
                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = ""
                        End If
                    End If
                Next intRowIndex
                btnImporterDonnées.Enabled = True
                dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If

            ' A4 narrows the types to 3 and 4 and has its own twelve base-amount headers. Some
            ' differ in wording from A2's: a grid whose only base column reads Plus-value
            ' immobilière 2,5% meets A2's base-amount requirement but not this one, which expects
            ' Plus-value immob. 2,5%.
            If ANNEXE = "A4" Then
                Dim TypeIdentifiantExiste As Boolean = False
                Dim NumIdentifiantExiste As Boolean = False
                Dim RaisonSocialeExiste As Boolean = False
                Dim ActiviteExiste As Boolean = False
                Dim AdresseExiste As Boolean = False
                Dim CurColMntBrutTrouve As Boolean = False
                Dim RSRetenueSourceExiste As Boolean = False
                Dim NetServiExiste As Boolean = False

                For Each Column As DataGridViewColumn In dtgvImportFromExcel.Columns
                    Select Case Column.HeaderText
                        Case "Type Identifiant"
                            TypeIdentifiantExiste = True
                        Case "Num. Ident."
                            NumIdentifiantExiste = True
                        Case "Raison Sociale"
                            RaisonSocialeExiste = True
                        Case "Activité"
                            ActiviteExiste = True
                        Case "Adresse"
                            AdresseExiste = True
                        Case "Honoraire 15%", _
                            "Commissions 15%", "Courtages 15%", "Loyers 15%", "Rémun. Act. N. Commerc. 15%", _
                            "Activités de Construction 5%", "Activités de Montage 10%", "Services de Contrôle 15%", _
                            "Plus-value immob. 2,5%", "Revenus des valeurs mobilières 15%", "Jetons de présence 20%", "Plus-value de cession des actions 10-30%"
                            CurColMntBrutTrouve = True
                        Case "R/S opérée"
                            RSRetenueSourceExiste = True
                        Case "Mnt. Net Servi"
                            NetServiExiste = True

                    End Select
                Next Column

                If (AdresseExiste = False Or _
                    NumIdentifiantExiste = False Or _
                    CurColMntBrutTrouve = False Or _
                    RSRetenueSourceExiste = False Or _
                    RaisonSocialeExiste = False Or _
                    ActiviteExiste = False Or _
                    NetServiExiste = False Or _
                    TypeIdentifiantExiste = False) Then
                    MsgBox("Les colonnes ci-dessous doivent obligatoirement exister dans les données à importer :" & vbCrLf & vbCrLf & _
                           "- Type Identifiant" & vbCrLf & _
                           "- Num. Ident." & vbCrLf & _
                           "- Raison Sociale" & vbCrLf & _
                           "- Activité" & vbCrLf & _
                           "- Adresse" & vbCrLf & _
                           "- Une des colonnes d'assiette - Montant Brut" & vbCrLf & _
                           "- Retenue à la source" & vbCrLf & _
                           "- Montant Net Servi")
                    Exit Sub
                End If

                If dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).HeaderText <> "Commentaire" Then
                    dtgvImportFromExcel.Columns.Add("COMMENTAIRE", "Commentaire")
                    dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If

                For intRowIndex As Integer = 0 To dtgvImportFromExcel.Rows.Count - 1
                    Me.ProgressBar1.Value = ((intRowIndex + 1) / dtgvImportFromExcel.Rows.Count) * 100

                    If dtgvImportFromExcel.Rows(intRowIndex).Visible = True Then
                        Dim LaLigneEstRejetee As Boolean = False
                        Dim LaLigneEtaitMiseAJour As Boolean = False

                        For intColIndex As Integer = 0 To dtgvImportFromExcel.Columns.Count - 1
                            Select Case dtgvImportFromExcel.Columns(intColIndex).HeaderText
                                Case "Type Identifiant"
                                    ' Only types 3 and 4 are accepted here. When the Type
                                    ' Identifiant column lies left of Num. Ident., the structure
                                    ' test is reached only for those two types.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "3" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "4" Then
                                        ' Types 1 and 2 are rejected here, so a row with a
                                        ' matricule or a CIN stops at this column when it lies
                                        ' left of Num. Ident.
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Type Identifiant' doit être égal à 3 ou à 4 (Passeport / Autre)."
                                        Exit For
                                    End If
                                Case "Num. Ident."
                                    Try
                                        ' This uses the same lookup by column Name as in A2, with
                                        ' the same Catch behaviour when a name is missing.
                                        LaLigneEstRejetee = Not TestMatriculeFiscal.TEST_STRUCTURE_MF_COMPLETE(dtgvImportFromExcel.Item("DET_IDENT_TYPE", intRowIndex).Value, dtgvImportFromExcel.Item("DET_IDENT_NUM", intRowIndex).Value)
                                        ' For types 3 and 4 the structure test only asks for an
                                        ' identifier that is not empty once slashes and spaces are
                                        ' removed, so a cell holding only spaces or slashes is
                                        ' rejected here, though the plain presence tests elsewhere
                                        ' let spaces through.
                                        If LaLigneEstRejetee = True Then
                                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                            Exit For
                                        End If
                                    Catch
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                        Exit For
                                    End Try
                                Case "Raison Sociale"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Nom & Prénom' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Adresse"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Adresse' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Activité"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Poste' ne doit pas être vide."
                                        Exit For
                                    End If
                                ' Every base-amount column present is parsed, as in A2.
                                Case "Honoraire 15%", _
                            "Commissions 15%", "Courtages 15%", "Loyers 15%", "Rémun. Act. N. Commerc. 15%", _
                            "Activités de Construction 5%", "Activités de Montage 10%", "Services de Contrôle 15%", _
                            "Plus-value immob. 2,5%", "Revenus des valeurs mobilières 15%", "Jetons de présence 20%", "Plus-value de cession des actions 10-30%", _
                            "R/S opérée", "Mnt. Net Servi"
                                    Dim mntDouble As Double = 0
                                    ' As in A2, each base column present is parsed on its own, and
                                    ' its value is discarded once it reads as a number.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs '" & dtgvImportFromExcel.Columns(intColIndex).HeaderText & "' doit être de type double. Remplacez les champs vides par des 0"
                                        Exit For
                                    End If
                            End Select
                        Next intColIndex

                        If LaLigneEstRejetee = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
                        ElseIf LaLigneEtaitMiseAJour = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Green
                        Else
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Blue
                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = ""
                        End If
                    End If
                Next intRowIndex
                btnImporterDonnées.Enabled = True
                dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If

            ' A5 keeps A2's rules with three base-amount headers: Marché 1,5% and the two TVA
            ' retenue columns.
            If ANNEXE = "A5" Then
                Dim TypeIdentifiantExiste As Boolean = False
                Dim NumIdentifiantExiste As Boolean = False
                Dim RaisonSocialeExiste As Boolean = False
                Dim ActiviteExiste As Boolean = False
                Dim AdresseExiste As Boolean = False
                Dim CurRsColMntBrutTrouve As Boolean = False
                Dim RsRetenueSourceExiste As Boolean = False
                Dim NetServiExiste As Boolean = False

                For Each Column As DataGridViewColumn In dtgvImportFromExcel.Columns
                    Select Case Column.HeaderText
                        Case "Type Identifiant"
                            TypeIdentifiantExiste = True
                        Case "Num. Ident."
                            NumIdentifiantExiste = True
                        Case "Raison Sociale"
                            RaisonSocialeExiste = True
                        Case "Activité"
                            ActiviteExiste = True
                        Case "Adresse"
                            AdresseExiste = True
                        Case "Marché 1,5%", "TVA retenue à 50%", "TVA retenue à 100%"
                            CurRsColMntBrutTrouve = True
                        Case "R/S opérée"
                            RsRetenueSourceExiste = True
                        Case "Mnt. Net Servi"
                            NetServiExiste = True

                    End Select
                Next Column

                If (AdresseExiste = False Or _
                    NumIdentifiantExiste = False Or _
                    CurRsColMntBrutTrouve = False Or _
                    RsRetenueSourceExiste = False Or _
                    RaisonSocialeExiste = False Or _
                    ActiviteExiste = False Or _
                    NetServiExiste = False Or _
                    TypeIdentifiantExiste = False) Then
                    MsgBox("Les colonnes ci-dessous doivent obligatoirement exister dans les données à importer :" & vbCrLf & vbCrLf & _
                           "- Type Identifiant" & vbCrLf & _
                           "- Num. Ident." & vbCrLf & _
                           "- Raison Sociale" & vbCrLf & _
                           "- Activité" & vbCrLf & _
                           "- Adresse" & vbCrLf & _
                           "- Une des colonnes d'assiette - Montant Brut" & vbCrLf & _
                           "- Retenue à la source" & vbCrLf & _
                           "- Montant Net Servi")
                    Exit Sub
                End If

                If dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).HeaderText <> "Commentaire" Then
                    dtgvImportFromExcel.Columns.Add("COMMENTAIRE", "Commentaire")
                    dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If

                For intRowIndex As Integer = 0 To dtgvImportFromExcel.Rows.Count - 1
                    Me.ProgressBar1.Value = ((intRowIndex + 1) / dtgvImportFromExcel.Rows.Count) * 100

                    If dtgvImportFromExcel.Rows(intRowIndex).Visible = True Then
                        Dim LaLigneEstRejetee As Boolean = False
                        Dim LaLigneEtaitMiseAJour As Boolean = False

                        For intColIndex As Integer = 0 To dtgvImportFromExcel.Columns.Count - 1
                            Select Case dtgvImportFromExcel.Columns(intColIndex).HeaderText
                                Case "Type Identifiant"
                                    ' Types 1 to 4 pass, as in A2 and A3.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "1" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "2" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "3" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "4" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Type Identifiant' doit être égal à 1, 2, 3 ou à 4 (M.F / CIN / Passeport / Autre)."
                                        Exit For
                                    End If
                                Case "Num. Ident."
                                    Try
                                        ' This uses the same lookup by column Name as in A2, with
                                        ' the same Catch behaviour when a name is missing.
                                        LaLigneEstRejetee = Not TestMatriculeFiscal.TEST_STRUCTURE_MF_COMPLETE(dtgvImportFromExcel.Item("DET_IDENT_TYPE", intRowIndex).Value, dtgvImportFromExcel.Item("DET_IDENT_NUM", intRowIndex).Value)
                                        If LaLigneEstRejetee = True Then
                                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                            Exit For
                                        End If
                                    Catch
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                        Exit For
                                    End Try
                                Case "Raison Sociale"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Nom & Prénom' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Adresse"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Adresse' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Activité"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Poste' ne doit pas être vide."
                                        Exit For
                                    End If
                                ' Each of these columns that is present must parse as a number; an
                                ' empty cell rejects the row.
                                Case "Marché 1,5%", "TVA retenue à 50%", "TVA retenue à 100%", "R/S opérée", "Mnt. Net Servi"
                                    Dim MntDouble As Double = 0
                                    ' No amount is compared with another: an R/S opérée larger
                                    ' than the base amount passes as long as each cell reads as a
                                    ' number.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, MntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs '" & dtgvImportFromExcel.Columns(intColIndex).HeaderText & "' doit être de type double. Remplacez les champs vides par des 0"
                                        Exit For
                                    End If
                            End Select
                        Next intColIndex

                        If LaLigneEstRejetee = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
                        ElseIf LaLigneEtaitMiseAJour = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Green
                        Else
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Blue
                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = ""
                        End If
                    End If
                Next intRowIndex
                btnImporterDonnées.Enabled = True
                dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If

            ' A6 requires only the identity and address headers; it has no base-amount, R/S or
            ' net-served requirement, so its three amount columns are optional and checked only
            ' when present.
            If ANNEXE = "A6" Then
                Dim TypeIdentifiantExiste As Boolean = False
                Dim NumIdentifiantExiste As Boolean = False
                Dim RaisonSocialeExiste As Boolean = False
                Dim ActiviteExiste As Boolean = False
                Dim AdresseExiste As Boolean = False

                For Each Column As DataGridViewColumn In dtgvImportFromExcel.Columns
                    Select Case Column.HeaderText
                        Case "Type Identifiant"
                            TypeIdentifiantExiste = True
                        Case "Num. Ident."
                            NumIdentifiantExiste = True
                        Case "Raison Sociale"
                            RaisonSocialeExiste = True
                        Case "Activité"
                            ActiviteExiste = True
                        Case "Adresse"
                            AdresseExiste = True
                    End Select
                Next Column

                ' Only five flags are tested, so a grid with none of the three amount headers
                ' passes, and its rows are judged on identity fields alone.
                If (AdresseExiste = False Or _
                    NumIdentifiantExiste = False Or _
                    RaisonSocialeExiste = False Or _
                    ActiviteExiste = False Or _
                    TypeIdentifiantExiste = False) Then
                    MsgBox("Les colonnes ci-dessous doivent obligatoirement exister dans les données à importer :" & vbCrLf & vbCrLf & _
                           "- Type Identifiant" & vbCrLf & _
                           "- Num. Ident." & vbCrLf & _
                           "- Raison Sociale" & vbCrLf & _
                           "- Activité" & vbCrLf & _
                           "- Adresse")
                    Exit Sub
                End If

                If dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).HeaderText <> "Commentaire" Then
                    dtgvImportFromExcel.Columns.Add("COMMENTAIRE", "Commentaire")
                    dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If

                For intRowIndex As Integer = 0 To dtgvImportFromExcel.Rows.Count - 1
                    Me.ProgressBar1.Value = ((intRowIndex + 1) / dtgvImportFromExcel.Rows.Count) * 100

                    If dtgvImportFromExcel.Rows(intRowIndex).Visible = True Then
                        Dim LaLigneEstRejetee As Boolean = False
                        Dim LaLigneEtaitMiseAJour As Boolean = False

                        For intColIndex As Integer = 0 To dtgvImportFromExcel.Columns.Count - 1
                            Select Case dtgvImportFromExcel.Columns(intColIndex).HeaderText
                                Case "Type Identifiant"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "1" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "2" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "3" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "4" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Type Identifiant' doit être égal à 1, 2, 3 ou à 4 (M.F / CIN / Passeport / Autre)."
                                        Exit For
                                    End If
                                Case "Num. Ident."
                                    Try
                                        ' This uses the same lookup by column Name as in A2, with
                                        ' the same Catch behaviour when a name is missing.
                                        LaLigneEstRejetee = Not TestMatriculeFiscal.TEST_STRUCTURE_MF_COMPLETE(dtgvImportFromExcel.Item("DET_IDENT_TYPE", intRowIndex).Value, dtgvImportFromExcel.Item("DET_IDENT_NUM", intRowIndex).Value)
                                        If LaLigneEstRejetee = True Then
                                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                            Exit For
                                        End If
                                    Catch
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                        Exit For
                                    End Try
                                Case "Raison Sociale"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Nom & Prénom' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Adresse"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Adresse' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Activité"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Poste' ne doit pas être vide."
                                        Exit For
                                    End If

                                ' Each amount column is checked on its own; no total or ratio
                                ' links the three.
                                Case "Mnt Ristourne Commerciale et Non Commerciale"
                                    ' Each amount header has its own Case with the same parse
                                    ' test; a further A6 amount column needs its own Case, or its
                                    ' header passes unchecked.
                                    Dim mntDouble As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs '" & dtgvImportFromExcel.Columns(intColIndex).HeaderText & "' doit être de type double. Remplacez les champs vides par des 0"
                                        Exit For
                                    End If
                                Case "Mnt des ventes aux Personnes Physiques soumises au régime forfaitaire"
                                    Dim mntDouble As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs '" & dtgvImportFromExcel.Columns(intColIndex).HeaderText & "' doit être de type double. Remplacez les champs vides par des 0"
                                        Exit For
                                    End If
                                Case "Mnt de l'avance sur les ventes aux forfaitaires"
                                    Dim mntDouble As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs '" & dtgvImportFromExcel.Columns(intColIndex).HeaderText & "' doit être de type double. Remplacez les champs vides par des 0"
                                        Exit For
                                    End If
                            End Select
                        Next intColIndex

                        If LaLigneEstRejetee = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
                        ElseIf LaLigneEtaitMiseAJour = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Green
                        Else
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Blue
                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = ""
                        End If
                    End If
                Next intRowIndex
                btnImporterDonnées.Enabled = True
                dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            End If

            ' A single set of rules serves all four quarterly annexes.
            If ANNEXE = "T1" Or ANNEXE = "T2" Or ANNEXE = "T3" Or ANNEXE = "T4" Then
                ' Nine header flags are tracked here and all nine are required; Raison Sociale is
                ' looked for, but Activité is not.
                Dim TypeIdentifiantExiste As Boolean = False
                Dim NumIdentifiantExiste As Boolean = False
                Dim NumAutorisationExiste As Boolean = False
                Dim DateAutorisationExiste As Boolean = False
                Dim NumFactureExiste As Boolean = False
                Dim DateFactureExiste As Boolean = False
                Dim RsExiste As Boolean = False
                Dim AdresseExiste As Boolean = False
                Dim MntHTaxeExiste As Boolean = False

                For Each Column As DataGridViewColumn In dtgvImportFromExcel.Columns
                    Select Case Column.HeaderText
                        Case "Num. Facture"
                            NumFactureExiste = True
                        Case "Date Facture"
                            DateFactureExiste = True
                        Case "Type Identifiant"
                            TypeIdentifiantExiste = True
                        Case "Num. Ident."
                            NumIdentifiantExiste = True
                        Case "Raison Sociale"
                            RsExiste = True
                        Case "Adresse"
                            AdresseExiste = True
                        Case "Num. Autorisation"
                            NumAutorisationExiste = True
                        Case "Date Autorisation"
                            DateAutorisationExiste = True
                        Case "Mnt H. Taxes"
                            MntHTaxeExiste = True
                    End Select
                Next Column

                ' The invoice, identity, authorisation number and date and untaxed amount
                ' columns are required. The rate and tax columns are validated only when present.
                If (NumFactureExiste = False Or _
                    DateFactureExiste = False Or _
                    TypeIdentifiantExiste = False Or _
                    NumIdentifiantExiste = False Or _
                    RsExiste = False Or _
                    AdresseExiste = False Or _
                    NumAutorisationExiste = False Or _
                    DateAutorisationExiste = False Or _
                    MntHTaxeExiste = False) Then
                    MsgBox("Les colonnes ci-dessous doivent obligatoirement exister dans les données à importer :" & vbCrLf & vbCrLf & _
                           "- Num. Facture" & vbCrLf & _
                           "- Date Facture" & vbCrLf & _
                           "- Type Identifiant" & vbCrLf & _
                           "- Numéro Identifiant" & vbCrLf & _
                           "- Raison Sociale" & vbCrLf & _
                           "- Adresse" & vbCrLf & _
                           "- Num. Autorisation" & vbCrLf & _
                           "- Date Autorisation" & vbCrLf & _
                           "- Mnt H. Taxes")
                    Exit Sub
                End If

                If dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).HeaderText <> "Commentaire" Then
                    dtgvImportFromExcel.Columns.Add("COMMENTAIRE", "Commentaire")
                    dtgvImportFromExcel.Columns(dtgvImportFromExcel.ColumnCount - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If

                For intRowIndex As Integer = 0 To dtgvImportFromExcel.Rows.Count - 1
                    Me.ProgressBar1.Value = ((intRowIndex + 1) / dtgvImportFromExcel.Rows.Count) * 100

                    If dtgvImportFromExcel.Rows(intRowIndex).Visible = True Then
                        Dim LaLigneEstRejetee As Boolean = False
                        Dim LaLigneEtaitMiseAJour As Boolean = False
                        ' DateFacture starts each row at Date's default value, the lowest date.
                        ' The Date Facture case stores into it, and the Date Autorisation case
                        ' parses into it again from the column Named DET_FACTURE_DATE.
                        Dim DateFacture As Date

                        For intColIndex As Integer = 0 To dtgvImportFromExcel.Columns.Count - 1
                            Select Case dtgvImportFromExcel.Columns(intColIndex).HeaderText
                                Case "Num. Facture"
                                    ' The invoice number is only tested for presence; two rows
                                    ' with the same number both pass.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Num. Facture' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Date Facture"
                                    ' The limits are read from the date picker on the default
                                    ' instance of frmSaisieTrimestre, bounds inclusive. The check
                                    ' is only as narrow as the MinDate and MaxDate that form has
                                    ' set; the picker's own defaults accept nearly any date.
                                    Dim MinFacture As Date = frmSaisieTrimestre.dtpDateFacture.MinDate
                                    ' Both limits are read anew for every row, so they follow
                                    ' whatever the picker holds at the moment each row is checked.
                                    Dim MaxFacture As Date = frmSaisieTrimestre.dtpDateFacture.MaxDate
                                    Dim DateFacturexls As Date = Now.Date
                                    ' An unparsable invoice date rejects the row outright, unlike
                                    ' the A1 dates, which only turn the row green.
                                    If Date.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, DateFacturexls) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Date Facture' doit être de type DATE."
                                        Exit For
                                    Else
                                        If CDate(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value) < MinFacture Or _
                                            CDate(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value) > MaxFacture Then
                                            LaLigneEstRejetee = True
                                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Date Facture' doit être inclus dans l'intervalle du trimestre en-cours."
                                            Exit For
                                        End If
                                    End If
                                    ' This line is reached only after the parse and range checks
                                    ' passed, so the stored date always lies within the picker's
                                    ' limits.
                                    DateFacture = dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value
                                Case "Type Identifiant"
                                    ' Types 1 to 4 are accepted here.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "1" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "2" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "3" And _
                                        dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value <> "4" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Type Identifiant' doit être égal à 1,2,3 ou à 4."
                                        Exit For
                                    End If
                                Case "Num. Ident."
                                    Try
                                        ' This uses the same lookup by column Name as in A2, with
                                        ' the same Catch behaviour when a name is missing.
                                        LaLigneEstRejetee = Not TestMatriculeFiscal.TEST_STRUCTURE_MF_COMPLETE(dtgvImportFromExcel.Item("DET_IDENT_TYPE", intRowIndex).Value, dtgvImportFromExcel.Item("DET_IDENT_NUM", intRowIndex).Value)
                                        ' When the type read from DET_IDENT_TYPE is outside 1 to
                                        ' 4, the structure test returns False, so a row whose Type
                                        ' Identifiant column lies further right is rejected here
                                        ' with the identifier message rather than the type
                                        ' message.
                                        If LaLigneEstRejetee = True Then
                                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                            Exit For
                                        End If
                                    Catch
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Numéro Identifiant' doit respecter la structure d'un M.F ou d'une CIN."
                                        Exit For
                                    End Try
                                Case "Raison Sociale"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Raison Sociale' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Adresse"
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Adresse' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Num. Autorisation"
                                    ' Num. Autorisation is only tested for presence; its format is
                                    ' not checked.
                                    If dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value = "" Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Num. Autorisation' ne doit pas être vide."
                                        Exit For
                                    End If
                                Case "Date Autorisation"
                                    ' This fixed lower bound is converted from a string under the
                                    ' current culture, like the A1 year bounds.
                                    Dim MinAutorisation As Date = "01/01/2000"
                                    ' The upper bound is this row's invoice date, wherever its
                                    ' column lies, and is inclusive. An authorisation dated the same
                                    ' day as the invoice passes; one dated a day later is rejected.
                                    ' An unreadable invoice date leaves the lowest date, so the row
                                    ' is rejected.
                                    Date.TryParse(dtgvImportFromExcel.Item("DET_FACTURE_DATE", intRowIndex).Value, DateFacture)
                                    ' The lookup above by the Name DET_FACTURE_DATE sits outside
                                    ' any inner Try: if no column has that Name, the exception
                                    ' reaches the outer Catch and ends the whole audit, unlike the
                                    ' Num. Ident. lookups, which only reject the row. The fixed
                                    ' lower bound reads as the same day whether the culture puts
                                    ' day or month first.
                                    Dim MaxAutorisation As Date = DateFacture
                                    Dim DateAutorisationxls As Date = Now.Date
                                    ' An unreadable authorisation date rejects the row even when
                                    ' the box is unchecked; only the range test depends on the
                                    ' box.
                                    If Date.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, DateAutorisationxls) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Date Autorisation' doit être de type DATE."
                                        Exit For
                                    Else
                                        ' With the box unchecked, any value that parses as a date
                                        ' is accepted, however far it lies from the invoice date.
                                        If chkTestDateAutorisation.Checked = True Then
                                            ' With the box checked, a date before the fixed lower
                                            ' bound also fails and gets the same must-precede
                                            ' message, although the cause is the lower bound, not
                                            ' the invoice date.
                                            If CDate(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value) < MinAutorisation Or _
                                                CDate(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value) > MaxAutorisation Then
                                                LaLigneEstRejetee = True
                                                dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Date Autorisation' doit précéder la Date Facture."
                                                Exit For
                                            End If
                                        Else

                                        End If
                                    End If
                                Case "Mnt H. Taxes"
                                    Dim mntDouble As Double = 0
                                    ' Mnt H. Taxes is required and must read as a number; 0 or a
                                    ' negative amount still passes.
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Mnt H. Taxes' doit être de type double."
                                        Exit For
                                    End If
                                ' Each rate or tax column present must parse as a number. Values
                                ' are not checked against one another; a Mnt TVA is never compared
                                ' with Mnt H. Taxes and Tx TVA.
                                Case "Tx Fodec"
                                    ' Each rate and tax header has its own Case and a fixed
                                    ' message naming it, unlike A2 to A6, which build the message
                                    ' from the header text.
                                    Dim mntDouble As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Tx Fodec' doit être de type double."
                                        Exit For
                                    End If
                                Case "Mnt Fodec"
                                    Dim mntDouble As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Mnt Fodec' doit être de type double."
                                        Exit For
                                    End If
                                Case "Tx Droits Consom."
                                    Dim mntDouble As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Tx Droits Consom.' doit être de type double."
                                        Exit For
                                    End If
                                Case "Mnt D. Consom."
                                    Dim mntDouble As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Mnt D. Consom.' doit être de type double."
                                        Exit For
                                    End If
                                Case "Tx TVA"
                                    ' Only the parse is checked, so a rate written as a whole
                                    ' percentage and one written as a fraction both pass.
                                    Dim mntDouble As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Tx TVA' doit être de type double."
                                        Exit For
                                    End If
                                Case "Mnt TVA"
                                    Dim mntDouble As Double = 0
                                    If Double.TryParse(dtgvImportFromExcel.Item(intColIndex, intRowIndex).Value, mntDouble) = False Then
                                        LaLigneEstRejetee = True
                                        dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = "Le champs 'Mnt TVA' doit être de type double."
                                        Exit For
                                    End If
                            End Select
                        Next intColIndex

                        If LaLigneEstRejetee = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
                        ElseIf LaLigneEtaitMiseAJour = True Then
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Green
                        Else
                            dtgvImportFromExcel.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Blue
                            dtgvImportFromExcel.Item(dtgvImportFromExcel.ColumnCount - 1, intRowIndex).Value = ""
                        End If
                    End If
                Next intRowIndex
                ' As in the other branches, the button is enabled whatever the number of red rows.
                btnImporterDonnées.Enabled = True
            End If
        Catch ex As Exception
            ' Any exception ends the whole audit. Rows not yet reached keep their earlier colour
            ' and comment, the import button keeps its state, and only the exception's message
            ' text is shown.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
