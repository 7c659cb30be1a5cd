' Filters the rows of dtgvImportFromExcel by the ForeColor of each row's DefaultCellStyle, and
' selects every row on request. Each option handler runs its loop only when its option becomes
' checked, because CheckedChanged also fires on the option that is being unchecked. Only one
' filter's visibility settings stay in effect at a time. Any exception is shown in a message box
' instead of being raised.
Partial Public Class frmImportExcel
    Inherits System.Windows.Forms.Form

    Private Sub optToutes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optToutes.CheckedChanged
        Try
            If optToutes.Checked = True Then
                Dim Row As DataGridViewRow
                ' Resets every row to visible, undoing whichever filter was applied before.
                For Each Row In dtgvImportFromExcel.Rows
                    ' Si la personne choisit l'option "Toutes" la variable visible devient "Vrai".
                    Row.Visible = True
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub optErreursBloquantes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optErreursBloquantes.CheckedChanged
        Try
            If optErreursBloquantes.Checked = True Then
                Dim Row As DataGridViewRow
                For Each Row In dtgvImportFromExcel.Rows
                    ' Color equality also compares the colour's name and kind, so a row coloured
                    ' with an unnamed red from FromArgb(255, 0, 0) is not equal to Color.Red and
                    ' would be hidden here.
                    If Row.DefaultCellStyle.ForeColor = Color.Red Then
                        Row.Visible = True
                    Else
                        ' Si la personne choisit l'option "Erreurs Bloquantes", toutes les lignes autres que rouge sont invisibles
                        Row.Visible = False
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub optErreursNonBloquantes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optErreursNonBloquantes.CheckedChanged
        Try
            If optErreursNonBloquantes.Checked = True Then
                Dim Row As DataGridViewRow
                For Each Row In dtgvImportFromExcel.Rows
                    If Row.DefaultCellStyle.ForeColor = Color.Green Then
                        Row.Visible = True
                    Else
                        ' Si la personne choisit l'option "Erreurs Non Bloquantes", toutes les lignes autres que vertes sont invisibles
                        Row.Visible = False
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub optHorsErreursBloquantes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHorsErreursBloquantes.CheckedChanged
        Try
            If optHorsErreursBloquantes.Checked = True Then
                Dim Row As DataGridViewRow
                For Each Row In dtgvImportFromExcel.Rows
                    ' A row whose ForeColor was never set holds Color.Empty, so it is hidden under
                    ' this filter and both error filters; only the "all" option shows it.
                    If Row.DefaultCellStyle.ForeColor = Color.Blue Or Row.DefaultCellStyle.ForeColor = Color.Green Then
                        Row.Visible = True
                    Else
                        ' Si la personne choisit l'option "Hors erreurs bloquantes",  toutes les lignes autres que bleu et vert sont invisibles
                        Row.Visible = False
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cntxtSélectionnerTout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntxtSélectionnerTout.Click, ToolStripMenuItem41.Click
        Try
            Dim Row As DataGridViewRow
            ' Hidden rows are selected as well, since the loop does not check Visible.
            For Each Row In dtgvImportFromExcel.Rows
                Row.Selected = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
