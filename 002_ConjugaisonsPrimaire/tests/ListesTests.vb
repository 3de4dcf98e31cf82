''' <summary>
''' The lists of other verbs: picking an entry opens its model's window on that verb.
''' </summary>
Public Class ListesTests

    <Fact>
    Public Sub Premier_groupe_une_entree_ouvre_son_modele_avec_son_verbe()
        Cliquer(Principale(), "AutresVarbes")
        Cliquer(MyProject.Forms.PremierGroupeAutres, "AutresVerbes")
        ' Choisir needs the entry exactly as listed, spaces included. TrouverVerbeG1 splits it on
        ' "-->" and trims both parts, which gives "chasser" and the model "chanter", hence
        ' PremierGroupeN.
        Choisir(MyProject.Forms.PremierGroupeAutres2.ListeVerbesC, "chasser  --> chanter   ")
        Assert.Equal("chasser", ModulePremierGroupe.AconjuguerG1)
        Assert.True(MyProject.Forms.PremierGroupeN.Visible)
        Assert.Equal("je chasse", Temps(MyProject.Forms.PremierGroupeN, "present")(0))
        Assert.Equal("chasser", MyProject.Forms.PremierGroupeN.infinitif.Text)

        Choisir(MyProject.Forms.PremierGroupeAutres2.ListeVerbesMO, "manger --> manger ")
        Assert.True(MyProject.Forms.PremierGroupeGer.Visible)
        Assert.Equal("nous mangeons", Temps(MyProject.Forms.PremierGroupeGer, "present")(3))

        ' The blank entry at the end of the F - G list keeps the verb chosen before.
        Choisir(MyProject.Forms.PremierGroupeAutres2.ListeVerbesFG, "")
        ' The blank entry splits into fewer than two parts, so TrouverVerbeG1 exits before
        ' touching AconjuguerG1.
        Assert.Equal("manger", ModulePremierGroupe.AconjuguerG1)
    End Sub

    <Fact>
    Public Sub Deuxieme_groupe_une_entree_ouvre_finir_avec_son_verbe()
        Cliquer(Principale(), "autresVerbes2")
        ' Second-group entries have no arrow. TrouverVerbeG2 trims "fleurir " and opens
        ' DeuxiemeGroupeN, the finir model.
        Choisir(MyProject.Forms.DeuxiemeGroupeAutres.ListeVerbesF, "fleurir ")
        Assert.True(MyProject.Forms.DeuxiemeGroupeN.Visible)
        Assert.Equal("nous fleurissons", Temps(MyProject.Forms.DeuxiemeGroupeN, "present")(3))
        Assert.Equal("fleurir", MyProject.Forms.DeuxiemeGroupeN.infinitif.Text)
    End Sub

    <Fact>
    Public Sub Troisieme_groupe_une_entree_ouvre_son_modele_avec_son_verbe()
        Cliquer(Principale(), "TroisiemeCG")
        ' The extra spaces before the model must not matter: the verb is expected trimmed and the
        ' courir window shown.
        Choisir(MyProject.Forms.TroisiemeGroupeP.ListeVerbesS, "secourir -->  courir")
        Assert.Equal("secourir", ModuleTroisiemeGroupe.Aconjuguer)
        Assert.True(MyProject.Forms.TroisiemeCourir.Visible)
        Assert.Equal("je secours", Temps(MyProject.Forms.TroisiemeCourir, "present")(0))
    End Sub

    <Fact>
    Public Sub Troisieme_groupe_chaque_entree_ouvre_la_fenetre_de_son_modele()
        Cliquer(Principale(), "TroisiemeCG")
        Dim fautes As New List(Of String)
        ' All fourteen combo boxes of GroupBox1 are walked, and each entry is picked in turn.
        Dim listes = MyProject.Forms.TroisiemeGroupeP.GroupBox1.Controls.OfType(Of ComboBox)().ToList
        Assert.Equal(14, listes.Count)
        For Each liste In listes
            For indice = 0 To liste.Items.Count - 1
                Dim entree = CStr(liste.Items(indice))
                Dim parties = entree.Split(New String() {"-->"}, StringSplitOptions.None)
                ' A trailing "*" or "#" is not part of the infinitive, so "renaître#" gives
                ' "renaître". The model gives the window name: "naître" gives "TroisiemeNaitre".
                Dim verbe = parties(0).Trim.TrimEnd("*"c, "#"c)
                Dim fenetre = FenetreNommee(FenetreDuModele(parties(1).Trim))
                ' The window is hidden first, so Visible afterwards proves that this pick showed
                ' it.
                fenetre.Hide()
                liste.SelectedIndex = indice
                Try
                    Activer(fenetre)
                    Dim infinitif = Controle(fenetre, "infinitif").Text
                    If Not fenetre.Visible Or infinitif <> verbe Then fautes.Add(entree & " : " & infinitif)
                Catch ex As Exception
                    ' A missing window or control fails inside reflection or Find.
                    ' GetBaseException gives the innermost message, and the loop goes on so each
                    ' faulty entry is reported.
                    fautes.Add(entree & " : " & ex.GetBaseException.Message)
                End Try
            Next
        Next
        Assert.Empty(fautes)
    End Sub
End Class
