''' <summary>
''' The rules that the conjugation windows rest on: "j'" before a vowel, the "*" and "#" marks
''' that the lists put after a verb, and Activated keeping the verb picked in a window's list.
''' </summary>
Public Class ReglesTests

    ''' <summary>
    ''' Lignes rewrites "j' " as "j'", so these checks hold whatever space the window puts after the
    ''' apostrophe.
    ''' </summary>
    <Fact>
    Public Sub J_apostrophe_devant_une_voyelle_a_la_premiere_personne_seulement()
        Cliquer(Principale(), "AutresVarbes")
        Cliquer(MyProject.Forms.PremierGroupeAutres, "AutresVerbes")
        Choisir(MyProject.Forms.PremierGroupeAutres2.ListeVerbesA, "aimer --> chanter")
        Dim premier = Temps(MyProject.Forms.PremierGroupeN, "present")
        Assert.Equal({"j'aime", "tu aimes"}, premier.Take(2))
        ' é counts as a vowel, so the future of écouter starts with j'.
        Choisir(MyProject.Forms.PremierGroupeAutres2.ListeVerbesE, "écouter --> chanter ")
        Assert.Equal("j'écouterai", Temps(MyProject.Forms.PremierGroupeN, "futur")(0))
        Cliquer(MyProject.Forms.PremierGroupeAutres, "verbeGer")
        Dim ger = MyProject.Forms.PremierGroupeGer
        ' The window is activated before anything is picked in its own list, as a user's click on
        ' the window would do.
        Activer(ger)
        Choisir(ger.Verbes, "ouvrager")
        Cliquer(ger, "PasseSimple")
        Assert.Equal("j'ouvrageai", Lignes(ger.Conjugaison.Text)(0))

        ' The second and third groups follow the same rule: obéir, then offrir.
        Cliquer(Principale(), "autresVerbes2")
        Choisir(MyProject.Forms.DeuxiemeGroupeAutres.ListeVerbesO, "obéir")
        Assert.Equal({"j'obéis", "tu obéis"}, Temps(MyProject.Forms.DeuxiemeGroupeN, "present").Take(2))

        Cliquer(Principale(), "TroisiemeCG")
        Choisir(MyProject.Forms.TroisiemeGroupeP.ListeVerbesNO, "offrir --> couvrir")
        Assert.Equal({"j'offre", "tu offres"}, Temps(MyProject.Forms.TroisiemeCouvrir, "present").Take(2))
    End Sub

    <Fact>
    Public Sub Un_radical_de_deux_lettres_sans_e_accent_aigu_reste_tel_quel()
        Cliquer(Principale(), "AutresVarbes")
        Cliquer(MyProject.Forms.PremierGroupeAutres, "AutresVerbes")
        ' tuer keeps its stem "tu" unchanged, giving je tue and tu tues.
        Choisir(MyProject.Forms.PremierGroupeAutres2.ListeVerbesTU, "tuer --> chanter")
        Assert.Equal({"je tue", "tu tues"}, Temps(MyProject.Forms.PremierGroupeN, "present").Take(2))
    End Sub

    <Fact>
    Public Sub L_etoile_change_d_auxiliaire_et_le_diese_n_a_pas_de_temps_composes()
        Cliquer(Principale(), "TroisiemeCG")
        Dim listes = MyProject.Forms.TroisiemeGroupeP
        ' In the third group the star gives the auxiliary other than the model's. sentir takes
        ' avoir, so partir* takes être, and elle gets her own agreeing line; consentir, without a
        ' star, keeps avoir.
        Choisir(listes.ListeVerbesP, "partir* --> sentir ")
        Dim sentir = MyProject.Forms.TroisiemeSentir
        Assert.Equal({"je suis parti", "tu es parti", "il, on est parti", "elle est partie"}, Temps(sentir, "PasseCompose").Take(4))
        Assert.Equal("partir", sentir.infinitif.Text)
        Choisir(listes.ListeVerbesC, "consentir --> sentir")
        Assert.Equal("j'ai consenti", Temps(sentir, "PasseCompose")(0))

        ' venir takes être, so tenir* takes avoir, while devenir without a star keeps être.
        Choisir(listes.ListeVerbesT, "tenir* --> venir")
        Dim venir = MyProject.Forms.TroisiemeVenir
        Assert.Equal("j'ai tenu", Temps(venir, "PasseCompose")(0))
        Choisir(listes.ListeVerbesD, "devenir --> venir ")
        Assert.Equal({"je suis devenu", "tu es devenu", "il, on est devenu", "elle est devenue"}, Temps(venir, "PasseCompose").Take(4))

        ' The "#" removes the compound tenses: renaître's passé composé is a single notice line,
        ' while naître itself takes être.
        Choisir(listes.ListeVerbesR, "renaître# --> naître ")
        Dim naitre = MyProject.Forms.TroisiemeNaitre
        Assert.Equal({"n'existe pas pour ce verbe"}, Temps(naitre, "PasseCompose"))
        Assert.Equal("renaître", naitre.infinitif.Text)
        Choisir(listes.ListeVerbesNO, "naître --> naître")
        Assert.Equal({"je suis né", "tu es né", "il, on est né", "elle est née"}, Temps(naitre, "PasseCompose").Take(4))
    End Sub

    <Fact>
    Public Sub Activated_garde_le_verbe_choisi_dans_la_liste()
        Cliquer(Principale(), "AutresVarbes")
        Cliquer(MyProject.Forms.PremierGroupeAutres, "verbeGer")
        Dim ger = MyProject.Forms.PremierGroupeGer
        Activer(ger)
        Choisir(ger.Verbes, "bouger ")
        Cliquer(ger, "present")
        ' The table is read once without activation, then again after Temps activates the window.
        ' Activated must not put back the window's starting verb.
        Assert.Equal("nous bougeons", Lignes(ger.Conjugaison.Text)(3))
        Assert.Equal("nous bougeons", Temps(ger, "present")(3))
        Assert.Equal("bouger", ger.infinitif.Text)

        Cliquer(Principale(), "TroisiemeCG")
        Choisir(MyProject.Forms.TroisiemeGroupeP.ListeVerbesC, "courir --> courir")
        Dim courir = MyProject.Forms.TroisiemeCourir
        Activer(courir)
        ' A pick in the window's own list survives activation, but a new entry from the main lists
        ' replaces it.
        Choisir(courir.Verbes, "secourir")
        Assert.Equal("je secours", Temps(courir, "present")(0))
        Choisir(MyProject.Forms.TroisiemeGroupeP.ListeVerbesA, "accourir --> courir")
        Assert.Equal("j'accours", Temps(courir, "present")(0))
    End Sub
End Class
