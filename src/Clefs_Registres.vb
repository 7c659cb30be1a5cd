''' <summary>
''' Reads the application's settings from the local-machine registry and writes the path of an
''' Access database to the current-user registry. The check function reports whether any of the
''' fourteen local-machine software values is set. The transfer routine reads the nine AppData
''' values, then the fourteen software values, and hands each group in order to a private writer
''' that recreates the same names under HKEY_CURRENT_USER. The database path is saved and read back
''' through one current-user key and the value name "Path BDD".
''' </summary>
Module Clefs_Registres

#Region "vérifier"

    ''en vérifiant dans le local machine
    Function REGISTRE_VERIFIER_SI_LOCAL_CONTIENT_LES_CLEFS() As Boolean

        ' Built as a full registry path because My.Computer.Registry.GetValue takes the hive name
        ' inside the path string.
        Dim Chaine_Clefs_Registre As String
        ' Holds the fourteen values in the order they are read, so index x in the loop below
        ' matches one value name.
        Dim Liste_Valeurs As New List(Of String)


        Chaine_Clefs_Registre = "HKEY_LOCAL_MACHINE\SOFTWARE\Quanelor Vte Susp"

        ''''''''------------------------------ obtinir les valeurs en cours:
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DrvSer", Nothing))
        ' When the key is absent or the name is absent, GetValue returns Nothing here, because
        ' Nothing is passed as the default.
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "RefTypEmp", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "RefCodEmp", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "RefTypSus", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "RefCodSus", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMat1", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMat2", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMat3", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMod1", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMod2", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMod3", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "NbrAcc", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DayYet", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "MulFir", Nothing))


        Dim Contient_une_clef_au_moins As Boolean = False

        ' The bound 13 covers exactly the fourteen values added above, indexes 0 to 13, so any
        ' added or removed read must change this bound too.
        For x = 0 To 13
            ' In Visual Basic string comparison Nothing equals "", so a missing value and an empty
            ' value both count as absent; any non-empty value, for example "1" under NbrAcc, makes
            ' the function return True at once.
            If Liste_Valeurs.Item(x) <> "" Or Liste_Valeurs.Item(x) <> Nothing Then
                Contient_une_clef_au_moins = True
                Exit For
            End If
        Next

        ' False means every one of the fourteen local-machine values was missing or empty.
        Return Contient_une_clef_au_moins

    End Function

#End Region

#Region "Transfert Registre du Local vers Current"

    ''' <summary>
    ''' Copies the AppData group first and the software group second; each group is written as soon
    ''' as it has been read.
    ''' </summary>
    Sub REGISTRE_TRANSFERER_UNE_COPIE_DES_REGISTRES_AU_CURRENT_USER() '-- Utile sur Win7 pour acceder aux clefs
        Dim Chaine_Clefs_Registre As String
        Dim Liste_Valeurs As New List(Of String)

        '-- le clefs pour appdata:
        Chaine_Clefs_Registre = "HKEY_LOCAL_MACHINE\SOFTWARE"
        Chaine_Clefs_Registre += "\AppData"
        ' The nine reads fill indexes 0 to 8 in the same order as the parameters of the AppData
        ' writer, and the call below relies on that order.
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "User Name", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "Company", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "Function", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "Address", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "Tel", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "Fax", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "Mobile", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "Mail", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "Site", Nothing))

        ' A value missing under the local machine is passed as Nothing, and RegistryKey.SetValue
        ' throws on a null value, so the copy stops at the first missing name and the software
        ' group below is not reached.
        REGISTRE_SAISIR_LES_CLEFS_APPDATA_DANS_CURRENT(Liste_Valeurs.Item(0), Liste_Valeurs.Item(1), Liste_Valeurs.Item(2), Liste_Valeurs.Item(3), Liste_Valeurs.Item(4), Liste_Valeurs.Item(5), Liste_Valeurs.Item(6), Liste_Valeurs.Item(7), Liste_Valeurs.Item(8))

        '---------------------------------------------------------------'

        '-- le clefs pour Logiciel:
        Chaine_Clefs_Registre = "HKEY_LOCAL_MACHINE\SOFTWARE\Quanelor Vte Susp"
        ' The list is reused, so it is cleared to restart the indexes at 0 for the fourteen
        ' software values.
        Liste_Valeurs.Clear()
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DrvSer", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "RefTypEmp", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "RefCodEmp", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "RefTypSus", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "RefCodSus", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMat1", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMat2", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMat3", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMod1", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMod2", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DosMod3", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "NbrAcc", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "DayYet", Nothing))
        Liste_Valeurs.Add(My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "MulFir", Nothing))


        ' Arguments 0 to 13 follow the read order above, which is also the parameter order of the
        ' software writer.
        REGISTRE_SAISIR_LES_CLEFS_SOFTWARE_DANS_CURRENT(Liste_Valeurs.Item(0), Liste_Valeurs.Item(1), Liste_Valeurs.Item(2), Liste_Valeurs.Item(3), Liste_Valeurs.Item(4), Liste_Valeurs.Item(5), Liste_Valeurs.Item(6),
                                                                  Liste_Valeurs.Item(7), Liste_Valeurs.Item(8), Liste_Valeurs.Item(9), Liste_Valeurs.Item(10), Liste_Valeurs.Item(11), Liste_Valeurs.Item(12), Liste_Valeurs.Item(13))


    End Sub

    ''en retranscriprant ce qu'on obtint sur la session courante
    Private Sub REGISTRE_SAISIR_LES_CLEFS_SOFTWARE_DANS_CURRENT(ByVal DrvSer As String, ByVal RefTypEmp As String, ByVal RefCodEmp As String, ByVal RefTypSus As String, _
                                                                    ByVal RefCodSus As String, ByVal DosMat1 As String, ByVal DosMat2 As String, ByVal DosMat3 As String, _
                                                                    ByVal DosMod1 As String, ByVal DosMod2 As String, ByVal DosMod3 As String, ByVal NbrAcc As String, _
                                                                    ByVal DayYet As String, ByVal MulFir As String)
        ' CreateSubKey opens the key if it already exists, so these two calls can run again safely
        ' and ensure each level exists before it is opened for writing below.
        My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE")
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).CreateSubKey("Quanelor Vte Susp")

        ' Each line reopens the chain with writable access (True), because OpenSubKey without that
        ' flag returns a read-only key and SetValue would fail.
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("DrvSer", DrvSer)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("RefTypEmp", RefTypEmp)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("RefCodEmp", RefCodEmp)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("RefTypSus", RefTypSus)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("RefCodSus", RefCodSus)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("DosMat1", DosMat1)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("DosMat2", DosMat2)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("DosMat3", DosMat3)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("DosMod1", DosMod1)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("DosMod2", DosMod2)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("DosMod3", DosMod3)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("NbrAcc", NbrAcc)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("DayYet", DayYet)
        ' SetValue writes a string value and replaces any earlier value of the same name, so a
        ' second transfer overwrites the current-user copy.
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Vte Susp", True).SetValue("MulFir", MulFir)


    End Sub

    ''' <summary>
    ''' Same pattern as the software writer, but for the nine AppData values; the parameter
    ''' _Function carries the value named "Function".
    ''' </summary>
    Private Sub REGISTRE_SAISIR_LES_CLEFS_APPDATA_DANS_CURRENT(ByVal User_Name As String, ByVal Company As String, ByVal _Function As String, ByVal Address As String, ByVal Tel As String, _
                                                               ByVal Fax As String, ByVal Mobile As String, ByVal Mail As String, ByVal Site As String)
        My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE")
        ' Creating SOFTWARE and then AppData one level at a time makes sure the OpenSubKey calls
        ' below find the key.
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).CreateSubKey("AppData")

        ' Value names here must match the names read in the transfer routine, including the space
        ' in "User Name".
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("AppData", True).SetValue("User Name", User_Name)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("AppData", True).SetValue("Company", Company)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("AppData", True).SetValue("Function", _Function)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("AppData", True).SetValue("Address", Address)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("AppData", True).SetValue("Tel", Tel)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("AppData", True).SetValue("Fax", Fax)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("AppData", True).SetValue("Mobile", Mobile)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("AppData", True).SetValue("Mail", Mail)
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("AppData", True).SetValue("Site", Site)

    End Sub

#End Region

#Region "Access MDB Path from Registry"

    ''' <summary>
    ''' Returns the saved database path, or "" when it has never been saved, so callers can test for
    ''' "" alone.
    ''' </summary>
    Function PATH_MDB_SELON_REGISTRE() As String
        Dim PATH_STRING As String = ""
        Dim Chaine_Clefs_Registre As String = "HKEY_CURRENT_USER\SOFTWARE\Quanelor Consult\Quanelor VSP"
        ' Reads from the same key and value name that ENREGISTRER_PATH_REGISTRE writes; GetValue
        ' returns Nothing when either is absent.
        PATH_STRING = My.Computer.Registry.GetValue(Chaine_Clefs_Registre & "\", "Path BDD", Nothing)
        ' Because Nothing equals "" in Visual Basic string comparison, a missing value is replaced
        ' by "", for example a first run with no saved path returns "".
        If PATH_STRING = "" Or PATH_STRING = Nothing Then PATH_STRING = ""
        Return PATH_STRING
    End Function

    Sub ENREGISTRER_PATH_REGISTRE(ByVal _PATH As String)
        ' Each level is created in turn, SOFTWARE, then the parent key, then the child key, so
        ' every OpenSubKey in the chain finds its key.
        My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE")
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).CreateSubKey("Quanelor Consult")
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Consult", True).CreateSubKey("Quanelor VSP")
        ' Overwrites any earlier path; an empty _PATH is stored as "" and PATH_MDB_SELON_REGISTRE
        ' then returns "" as if nothing had been saved.
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE", True).OpenSubKey("Quanelor Consult", True).OpenSubKey("Quanelor VSP", True).SetValue("Path BDD", _PATH)

    End Sub

#End Region

End Module
