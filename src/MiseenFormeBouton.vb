''' <summary>
''' Présentation des boutons d'action et leur mise en évidence sous la souris.
''' </summary>
Module MiseenFormeBouton

    Private ReadOnly COULEUR_SURVOL As Color = Color.LightSteelBlue
    ' Couleur de fond de chaque contrôle mis en évidence, telle que son concepteur l'a définie.
    Private ReadOnly COULEURS_CONCEPTEUR As New Dictionary(Of Control, Color)

    Sub MSF_BUTT_DEFAULT(ByVal BOUTON As Button)
        BOUTON.FlatStyle = FlatStyle.Flat
        BOUTON.FlatAppearance.BorderColor = Color.SteelBlue
    End Sub

    ' Attachées à MouseMove / MouseLeave, ou appelées directement avec un EventArgs.
    Sub ALL_CONTROLS_MOUSE_MOVE(ByVal sender As Object, ByVal e As EventArgs)
        If Not COULEURS_CONCEPTEUR.ContainsKey(sender) Then COULEURS_CONCEPTEUR(sender) = CType(sender, Control).BackColor
        CType(sender, Control).BackColor = COULEUR_SURVOL
    End Sub

    Sub ALL_CONTROLS_MOUSE_LEAVE(ByVal sender As Object, ByVal e As EventArgs)
        If COULEURS_CONCEPTEUR.ContainsKey(sender) Then CType(sender, Control).BackColor = COULEURS_CONCEPTEUR(sender)
    End Sub

End Module
