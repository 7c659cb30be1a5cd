''' <summary>
''' Saisie et présentation des montants et des taux.
''' </summary>
Module Controle_saisie_CDBL

    ''' <summary>Réécrit un nombre avec DECIMALES décimales, sans séparateur de milliers ; un autre texte reste tel quel.</summary>
    Sub FORMATAGE_MONETAIRE_SANS_ESPACES(ByVal ZONE As TextBox, ByVal DECIMALES As Integer)
        Dim VALEUR As Double
        If Double.TryParse(ZONE.Text, VALEUR) Then ZONE.Text = VALEUR.ToString("F" & DECIMALES)
    End Sub

    ''' <summary>KeyPress : chiffres, un seul séparateur décimal et touches de contrôle.</summary>
    Sub SAISIE_DOUBLE(ByVal sender As Object, ByVal e As KeyPressEventArgs, ByVal ZONE As TextBox)
        Dim SEPARATEUR As String = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        If Char.IsControl(e.KeyChar) Or Char.IsDigit(e.KeyChar) Then Exit Sub
        If e.KeyChar = SEPARATEUR And Not ZONE.Text.Contains(SEPARATEUR) Then Exit Sub
        e.Handled = True
    End Sub

    ''' <summary>Comme SAISIE_DOUBLE, avec un signe moins en tête.</summary>
    Sub SAISIE_DOUBLE_NEGATIF(ByVal sender As Object, ByVal e As KeyPressEventArgs, ByVal ZONE As TextBox)
        If e.KeyChar = "-" And ZONE.SelectionStart = 0 And Not ZONE.Text.Contains("-") Then Exit Sub
        SAISIE_DOUBLE(sender, e, ZONE)
    End Sub

End Module
