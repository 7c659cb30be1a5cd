Namespace My

    Partial Friend Class MyApplication

        ' Une exception non interceptée n'arrête pas le programme. Celle du code du programme est
        ' montrée comme le font ses propres blocs Catch ; sous Mono, celles que Windows Forms lève
        ' seul en traitant ses messages (messages en file pour une fenêtre fille MDI déjà fermée,
        ' cellule courante restée sur une ligne supprimée) restent muettes.
        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            e.ExitApplication = False
            If (e.Exception.StackTrace & "").Contains(" ZalneTra.") Then MsgBox(e.Exception.Message)
        End Sub

    End Class

End Namespace
