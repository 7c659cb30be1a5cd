' Lets the user assign a role to each column of the imported grid dtgvImportFromExcel through
' context-menu items. Every handler reads the column index held in the form field mouseLocation
' and passes that column to Mise_En_forme_Grille.GESTION_COLONNES with a caption, a width and a
' trailing code. Amount handlers then set a three-decimal display format, and every handler
' finally renames the column to a key such as DET_MONTANT_BRUT, DET_MONTANT_RETENUE, DET_IDENT_NUM
' or NON_AFFECTEE. Many menu items map to the same key and differ only in caption. mouseLocation
' must still hold the cell the menu was opened on when an item is clicked. Any exception is caught
' and shown in a MsgBox.
Partial Public Class frmImportExcel
    Inherits System.Windows.Forms.Form

#Region "Etat15"
    ''' <summary>
    ''' Marks the right-clicked column as a gross amount. Every gross-amount handler in this file
    ''' sets the same Name, DET_MONTANT_BRUT, so the Name alone does not record which caption was
    ''' chosen. Only the caption string passed to GESTION_COLONNES differs between them.
    ''' </summary>
    Private Sub CntxtA202Jetons20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA202Jetons20.Click
        Try
            ' mouseLocation is read when the item is clicked, not when the menu opened. Nothing
            ' here compares the index with Columns.Count before it is used.
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            ' The percentage in the caption is only display text; this handler applies no rate and
            ' does no arithmetic. The trailing 3 is passed by the amount handlers and the "Non
            ' affectée" handlers, 2 by the identifier handlers and 1 by the text handlers.
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Jetons de présence 20%", 110, False, 3)
            ' This is set after GESTION_COLONNES, so it is the format left on the column whatever
            ' that call did. In .NET custom numeric formats the space is copied as a literal, not
            ' used as a group separator, and the three zeros force three decimals. For example,
            ' 1234.5 shows as "1 234.500" with an invariant decimal point. Values held as strings
            ' are shown unformatted.
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            ' The Name is assigned last. If an earlier line throws, the Catch runs and the column
            ' keeps its previous Name, even though GESTION_COLONNES may already have changed it.
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            ' Only the message is shown; no earlier change to the column is undone.
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same three steps as the handler above; the caption text is the only difference.
    ''' </summary>
    Private Sub CntxtA202Salaries15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA202Salaries15.Click
        Try
            ' A ColumnIndex of -1, as a header cell reports, makes Columns(col) throw; the
            ' Catch below then shows the message.
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Salariés occasionnels 15%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            ' Nothing checks whether another column already carries this Name, so several columns
            ' can end up named DET_MONTANT_BRUT.
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The 2_5 in the control name and the "2,5%" in the caption are never turned into a number
    ''' here.
    ''' </summary>
    Private Sub CntxtA202PVImmob2_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA202PVImmob2_5.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Plus-value immobilière 2,5%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the other gross-amount handlers, with a hotel-rent caption and the key
    ''' DET_MONTANT_BRUT.
    ''' </summary>
    Private Sub CntxtA202LoyersHotels5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA202LoyersHotels5.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Loyers des hôtels 5%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Another gross-amount handler; its caption is the longest in this region, yet the width stays
    ''' 110.
    ''' </summary>
    Private Sub CntxtA202Artistes5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA202Artistes5.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Rémunérations Artistes et créateurs 5%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gross-amount handler with an abbreviated caption; the abbreviation is passed exactly as
    ''' written.
    ''' </summary>
    Private Sub CntxtA202HonoBurExp2_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA202HonoBurExp2_5.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Honoraire Bur. Etud. Export 2,5%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Accented letters are valid in Visual Basic identifiers, and the Handles clause must name the
    ''' menu item exactly as it is declared.
    ''' </summary>
    Private Sub CntxtA203IntérêtsDesComptesSpéciauxDépargne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA203IntérêtsDesComptesSpéciauxDépargne.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Int. Cpt. Spéciaux d'épargne 20%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gross-amount handler for the second A203 item; it uses the same key as the A202 items.
    ''' </summary>
    Private Sub CntxtA203IntérêtsDesAutresCapitauxMobiliers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA203IntérêtsDesAutresCapitauxMobiliers.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Int. Autres Cap. MObiliers 20%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Third A203 item, again keyed DET_MONTANT_BRUT with three decimals.
    ''' </summary>
    Private Sub CntxtA203IntérêtsPayésAuxÉtabBancairesNonÉtablis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA203IntérêtsPayésAuxÉtabBancairesNonÉtablis.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Int. Bques non établies 5%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the gross-amount handlers, this keys the column DET_MONTANT_RETENUE.
    ''' CntxtA400RetenueOpérée_Click passes identical arguments and sets the same Name.
    ''' </summary>
    Private Sub CntxtA200RetenueOpérée_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA200RetenueOpérée.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "R/S opérée", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_RETENUE"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keys the column DET_MONTANT_NET_SERVI, the same Name that CntxtA400MontantNetServi_Click
    ''' sets.
    ''' </summary>
    Private Sub CntxtA200MontantNetServi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA200MontantNetServi.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Mnt. Net Servi", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_NET_SERVI"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' There is no Handles clause, so this declaration subscribes to no event. The Click of
    ''' NePasAffecterToolStripMenuItem1 is handled by NePasAffecterToolStripMenuItem1_Click_1 below,
    ''' which has the same body.
    ''' </summary>
    Private Sub NePasAffecterToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Non affectée", 110, False, 3)
            ' No Format is assigned here. A column first tagged as an amount and then as
            ' NON_AFFECTEE keeps "# ##0.000" from this code, unless GESTION_COLONNES changes it.
            Me.dtgvImportFromExcel.Columns(col).Name = "NON_AFFECTEE"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The identifier-type column passes 2 as its last argument and gets a format with no decimal
    ''' part.
    ''' </summary>
    Private Sub CntxtA400TypeIdentifiant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA400TypeIdentifiant.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Type Identifiant", 110, False, 2)
            ' "# ##0" has no decimals, so a numeric value is rounded for display only; the cell
            ' value itself is not changed. For example, 1234 shows as "1 234".
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_IDENT_TYPE"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes 2 like the type column but sets no Format, so the cell displays whatever value it
    ''' holds, without number formatting.
    ''' </summary>
    Private Sub CntxtA400NuméroIdentifiant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA400NuméroIdentifiant.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Num. Ident.", 110, False, 2)
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_IDENT_NUM"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Text columns pass 1 as the last argument and get no format. The caption is "Raison Sociale"
    ''' and the key is DET_RAISON, whatever the handler name says.
    ''' </summary>
    Private Sub CntxtA400NomPrénom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA400NomPrénom.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Raison Sociale", 110, False, 1)
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_RAISON"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Text column keyed DET_ACTIVITE_POSTE with the caption "Activité".
    ''' </summary>
    Private Sub CntxtA400PosteActivité_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA400PosteActivité.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Activité", 110, False, 1)
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_ACTIVITE_POSTE"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This and CntxtA400Adresse_Click pass identical arguments and both set DET_ADRESSE. They
    ''' differ only in which menu item's Click they handle.
    ''' </summary>
    Private Sub CntxtA200Adresse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA200Adresse.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Adresse", 110, False, 1)
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_ADRESSE"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A400 counterpart of the address handler above; the result on the column is identical.
    ''' </summary>
    Private Sub CntxtA400Adresse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA400Adresse.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Adresse", 110, False, 1)
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_ADRESSE"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub
#End Region

#Region "Etat 15 Déplacé"

    ''' <summary>
    ''' The handlers in this region repeat the gross-amount pattern for the A404 and A405 menu
    ''' items, and each sets DET_MONTANT_BRUT.
    ''' </summary>
    Private Sub CntxtA404MntHonorires15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404MntHonorires15.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Honoraire 15%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gross-amount handler differing from the one above only in caption.
    ''' </summary>
    Private Sub CntxtA404MntCommissions15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404MntCommissions15.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Commissions 15%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gross-amount handler; its caption is the only distinguishing value.
    ''' </summary>
    Private Sub CntxtA404MntCourtage15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404MntCourtage15.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Courtages 15%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gross-amount handler with a rent caption, keyed like the others.
    ''' </summary>
    Private Sub CntxtA404Loyers15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404Loyers15.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Loyers 15%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    Private Sub CntxtA404RemunActNonCommer15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404RemunActNonCommer15.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            ' This is the only handler in the file that passes 150 instead of 110 as the fourth
            ' argument to GESTION_COLONNES.
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Rémun. Act. N. Commerc. 15%", 150, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same caption, width, code, format and key as CntxtA202Jetons20_Click, so either menu item
    ''' leaves the column in the same state.
    ''' </summary>
    Private Sub CntxtA404Jetons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404Jetons.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Jetons de présence 20%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gross-amount handler; the 5% in its caption is not used in any calculation.
    ''' </summary>
    Private Sub CntxtA404TravauxConstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404TravauxConstruction.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Activités de Construction 5%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gross-amount handler; its caption carries 10%, again only as text.
    ''' </summary>
    Private Sub CntxtA404TravauxMontage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404TravauxMontage.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Activités de Montage 10%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gross-amount handler with the same arguments as the others apart from the caption.
    ''' </summary>
    Private Sub CntxtA404TravauxContrôle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404TravauxContrôle.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Services de Contrôle 15%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same role as CntxtA202PVImmob2_5_Click, but with a shorter caption; the resulting Name is
    ''' the same.
    ''' </summary>
    Private Sub CntxtA404PVImmob2_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404PVImmob2_5.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Plus-value immob. 2,5%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    Private Sub CntxtA404PlusValueActions1030_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA404PlusValueActions1030.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            ' The caption names a range, "10-30%"; no rate is chosen from that range here.
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Plus-value de cession des actions 10-30%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A405 item; its caption shows 1,5% and it is keyed as a gross amount like the A404 items.
    ''' </summary>
    Private Sub CntxtA405Marche1_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA405Marche1_5.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Marché 1,5%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both VAT handlers set DET_MONTANT_BRUT like every other amount. The 50 and 100 in their
    ''' captions are display text only.
    ''' </summary>
    Private Sub CntxtA405TVA050_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA405TVA050.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "TVA retenue à 50%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Differs from CntxtA405TVA050_Click only in the caption string.
    ''' </summary>
    Private Sub CntxtA405TVA100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA405TVA100.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "TVA retenue à 100%", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_BRUT"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A400 counterpart of CntxtA200RetenueOpérée_Click, with identical arguments and key.
    ''' </summary>
    Private Sub CntxtA400RetenueOpérée_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA400RetenueOpérée.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "R/S opérée", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_RETENUE"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A400 counterpart of CntxtA200MontantNetServi_Click, with identical arguments and key.
    ''' </summary>
    Private Sub CntxtA400MontantNetServi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CntxtA400MontantNetServi.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Mnt. Net Servi", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).DefaultCellStyle.Format = "# ##0.000"
            Me.dtgvImportFromExcel.Columns(col).Name = "DET_MONTANT_NET_SERVI"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This is the handler actually subscribed to NePasAffecterToolStripMenuItem1.Click; the "_1"
    ''' suffix separates it from the unsubscribed method above.
    ''' </summary>
    Private Sub NePasAffecterToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NePasAffecterToolStripMenuItem1.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Non affectée", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).Name = "NON_AFFECTEE"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A second "Non affectée" item with an identical body, so both items leave the column named
    ''' NON_AFFECTEE.
    ''' </summary>
    Private Sub NePasAffecterToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NePasAffecterToolStripMenuItem2.Click
        Try
            Dim col As Integer = Me.mouseLocation.ColumnIndex
            ' The trailing 3 matches the amount handlers, although no number format is set
            ' afterwards.
            Call Mise_En_forme_Grille.GESTION_COLONNES(Me.dtgvImportFromExcel.Columns(col), True, "Non affectée", 110, False, 3)
            Me.dtgvImportFromExcel.Columns(col).Name = "NON_AFFECTEE"
        Catch Err As Exception
            MsgBox(Err.Message)
        End Try
    End Sub

#End Region

End Class
