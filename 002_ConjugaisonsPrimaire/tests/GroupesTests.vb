''' <summary>
''' Each group's windows, opened from the main window as a user does: click, let the window be
''' activated, click a tense, read the table.
''' </summary>
Public Class GroupesTests

    ''' <summary>
    ''' BoutonChanter opens PremierGroupeN. Temps activates it, clicks present and reads six lines,
    ''' with il, elle and on sharing one.
    ''' </summary>
    <Fact>
    Public Sub Chanter_au_present()
        Cliquer(Principale(), "BoutonChanter")
        Assert.Equal({"je chante", "tu chantes", "il, elle, on chante", "nous chantons", "vous chantez", "ils, elles chantent"}, Temps(MyProject.Forms.PremierGroupeN, "present"))
    End Sub

    ''' <summary>
    ''' arriver* comes from the A list, and the star gives it être. The past participle then agrees,
    ''' so elle and elles get their own lines, eight in all.
    ''' </summary>
    <Fact>
    Public Sub Arriver_au_passe_compose_avec_etre_et_l_accord()
        Cliquer(Principale(), "AutresVarbes")
        Cliquer(MyProject.Forms.PremierGroupeAutres, "AutresVerbes")
        Choisir(MyProject.Forms.PremierGroupeAutres2.ListeVerbesA, "arriver* --> chanter")
        Dim fenetre = MyProject.Forms.PremierGroupeN
        Assert.Equal({"je suis arrivé", "tu es arrivé", "il, on est arrivé", "elle est arrivée", "nous sommes arrivés", "vous êtes arrivés", "ils sont arrivés", "elles sont arrivées"}, Temps(fenetre, "PasseCompose"))
        ' The infinitive box shows the verb without its star.
        Assert.Equal("arriver", fenetre.infinitif.Text)
    End Sub

    <Theory>
    <InlineData("verbeGer", "PremierGroupeGer", "manger", 3, "nous mangeons")>
    <InlineData("verbeCer", "PremierGroupeCer", "avancer", 3, "nous avançons")>
    <InlineData("verbeYer", "PremierGroupeYer", "nettoyer", 0, "je nettoie")>
    <InlineData("verbeEler", "PremierGroupeEler", "appeler", 0, "j'appelle")>
    <InlineData("verbeEter", "PremierGroupeEter", "jeter", 0, "je jette")>
    <InlineData("ElerEx", "PremierGroupeElerExceptions", "geler", 0, "je gèle")>
    <InlineData("EtEx", "PremierGroupeETerExceptions", "acheter", 0, "j'achète")>
    <InlineData("verbesEer", "PremierGroupeEer", "lever", 0, "je lève")>
    <InlineData("verbesEEer", "PremierGroupeEEer", "céder", 0, "je cède")>
    Public Sub Chaque_modele_du_premier_groupe_au_present(ByVal bouton As String, ByVal nom As String, ByVal verbe As String, ByVal ligne As Integer, ByVal forme As String)
        Cliquer(Principale(), "AutresVarbes")
        Cliquer(MyProject.Forms.PremierGroupeAutres, bouton)
        Dim fenetre = FenetreNommee(nom)
        Assert.Equal(forme, Temps(fenetre, "present")(ligne))
        ' Each window opened by its own button shows its model verb: PremierGroupeGer shows
        ' manger.
        Assert.Equal(verbe, Controle(fenetre, "infinitif").Text)
    End Sub

    <Fact>
    Public Sub Finir_au_present()
        ' DeuxiemeCG opens DeuxiemeGroupeN, whose present table gives the six finir forms.
        Cliquer(Principale(), "DeuxiemeCG")
        Assert.Equal({"je finis", "tu finis", "il, elle, on finit", "nous finissons", "vous finissez", "ils, elles finissent"}, Temps(MyProject.Forms.DeuxiemeGroupeN, "present"))
    End Sub

    <Fact>
    Public Sub Un_modele_du_troisieme_groupe_suit_sa_propre_liste()
        ' The entry "courir --> courir" in the third group's lists opens TroisiemeCourir. The
        ' window's own Verbes list then changes its verb without another activation.
        Cliquer(Principale(), "TroisiemeCG")
        Choisir(MyProject.Forms.TroisiemeGroupeP.ListeVerbesC, "courir --> courir")
        Dim fenetre = MyProject.Forms.TroisiemeCourir
        Assert.Equal("je cours", Temps(fenetre, "present")(0))
        Choisir(fenetre.Verbes, "parcourir")
        Assert.Equal("parcourir", fenetre.infinitif.Text)
        ' Clicked without Activer, the tense buttons read the verb that the window's list set.
        Cliquer(fenetre, "present")
        Assert.Equal("je parcours", Lignes(fenetre.Conjugaison.Text)(0))
        Cliquer(fenetre, "PasseCompose")
        Assert.Equal("j'ai parcouru", Lignes(fenetre.Conjugaison.Text)(0))
        Choisir(MyProject.Forms.TroisiemeGroupeP.ListeVerbesIJ, "interdire --> dire")
        Dim dire = MyProject.Forms.TroisiemeDire
        Assert.Equal("vous interdisez", Temps(dire, "present")(4))
        Assert.Equal("interdisez", Temps(dire, "imperatif")(2))
        Choisir(dire.Verbes, "dire")
        Assert.Equal({"vous dites", "dites"}, {Temps(dire, "present")(4), Temps(dire, "imperatif")(2)})
    End Sub

    <Fact>
    Public Sub Asseoir_ouvre_sa_deuxieme_conjugaison_avec_le_meme_verbe()
        ' rasseoir opens TroisiemeAsseoir, and its AutreC button opens TroisiemeAsseoir2 with the
        ' same verb. The two windows give rassois, then rassieds.
        Cliquer(Principale(), "TroisiemeCG")
        Choisir(MyProject.Forms.TroisiemeGroupeP.ListeVerbesR, "rasseoir --> asseoir")
        Dim fenetre = MyProject.Forms.TroisiemeAsseoir
        Assert.Equal("je rassois", Temps(fenetre, "present")(0))
        Cliquer(fenetre, "AutreC")
        Dim deuxieme = MyProject.Forms.TroisiemeAsseoir2
        Assert.True(deuxieme.Visible)
        Assert.Equal("je rassieds", Temps(deuxieme, "present")(0))
        Assert.Equal("rasseoir", deuxieme.infinitif.Text)
    End Sub

    <Fact>
    Public Sub Etre_et_avoir_au_present()
        ' Principale is called again before Avoir, so AuxiliaireEtre is closed first.
        Cliquer(Principale(), "Etre")
        Assert.Equal({"je suis", "tu es", "il, elle, on est", "nous sommes", "vous êtes", "ils, elles sont"}, Temps(MyProject.Forms.AuxiliaireEtre, "present"))
        Cliquer(Principale(), "Avoir")
        Assert.Equal({"j'ai", "tu as", "il, elle, on a", "nous avons", "vous avez", "ils, elles ont"}, Temps(MyProject.Forms.AuxiliaireAvoir, "present"))
    End Sub
End Class
