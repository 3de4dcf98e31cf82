''' <summary>
''' Shares one infinitive between a chosen list entry and a conjugation window, and opens the window
''' for that entry's model. TrouverVerbe splits the entry, stores the verb part in Aconjuguer, and
''' then calls Show on the window named by the model part. Because the verb is stored before Show
''' runs, the window already finds it in Aconjuguer when it becomes active. An entry whose model
''' matches no case still updates Aconjuguer, but no window opens.
''' </summary>
Module ModuleTroisiemeGroupe
    ''' <summary>
    ''' Infinitive this window shows on each activation; it needs at least four characters.
    ''' </summary>
    Public Aconjuguer As String
    Public listeVerbes As New List(Of String)
    Public indiceListe As Integer

    ''' <summary>
    ''' choix is a TroisiemeGroupeP entry as displayed, "verbe --> modèle": the verb, with its "*" or
    ''' "#" mark, goes to Aconjuguer and the model's window opens.
    ''' </summary>
    Public Sub TrouverVerbe(ByVal choix As String)
        ' The text must contain "-->". Without it, parties has only one element, and reading
        ' parties(1) below throws IndexOutOfRangeException. For example, "dissoudre* --> absoudre"
        ' splits into "dissoudre* " and " absoudre".
        Dim parties() As String = Split(choix, "-->")
        ' Trim drops the spaces around the arrow, so "dissoudre* " becomes "dissoudre*". The mark
        ' stays in the stored verb.
        Aconjuguer = Trim(parties(0))
        ' The model name must match a case exactly after trimming, under the module's string
        ' comparison rules. A differently spelled or accented model falls through every case
        ' silently.
        Select Case Trim(parties(1))
            Case "absoudre" : TroisiemeAbsoudre.Show()
            Case "acquérir" : TroisiemeAcquerir.Show()
            Case "aller" : TroisiemeAller.Show()
            Case "assaillir" : TroisiemeAssaillir.Show()
            Case "asseoir" : TroisiemeAsseoir.Show()
            Case "battre" : TroisiemeBattre.Show()
            Case "boire" : TroisiemeBoire.Show()
            Case "bouillir" : TroisiemeBouillir.Show()
            Case "conclure" : TroisiemeConclure.Show()
            Case "conduire" : TroisiemeConduire.Show()
            ' This model is accepted both with and without the circumflex.
            Case "connaitre", "connaître" : TroisiemeConnaitre.Show()
            Case "coudre" : TroisiemeCoudre.Show()
            Case "courir" : TroisiemeCourir.Show()
            Case "couvrir" : TroisiemeCouvrir.Show()
            Case "craindre" : TroisiemeCraindre.Show()
            Case "croire" : TroisiemeCroire.Show()
            Case "croître" : TroisiemeCroitre.Show()
            Case "cueillir" : TroisiemeCueillir.Show()
            Case "devoir" : TroisiemeDevoir.Show()
            Case "dire" : TroisiemeDire.Show()
            Case "dormir" : TroisiemeDormir.Show()
            Case "écrire" : TroisiemeEcrire.Show()
            Case "faire" : TroisiemeFaire.Show()
            Case "frire" : TroisiemeFrire.Show()
            Case "fuir" : TroisiemeFuir.Show()
            Case "joindre" : TroisiemeJoindre.Show()
            Case "lire" : TroisiemeLire.Show()
            Case "luire" : TroisiemeLuire.Show()
            Case "mettre" : TroisiemeMettre.Show()
            Case "moudre" : TroisiemeMoudre.Show()
            Case "mourir" : TroisiemeMourir.Show()
            Case "mouvoir" : TroisiemeMouvoir.Show()
            Case "naître" : TroisiemeNaitre.Show()
            Case "peindre" : TroisiemePeindre.Show()
            Case "plaire" : TroisiemePlaire.Show()
            Case "pouvoir" : TroisiemePouvoir.Show()
            Case "prendre" : TroisiemePrendre.Show()
            Case "recevoir" : TroisiemeRecevoir.Show()
            Case "rendre" : TroisiemeRendre.Show()
            Case "rire" : TroisiemeRire.Show()
            Case "rompre" : TroisiemeRompre.Show()
            Case "savoir" : TroisiemeSavoir.Show()
            Case "sentir" : TroisiemeSentir.Show()
            Case "servir" : TroisiemeServir.Show()
            Case "suivre" : TroisiemeSuivre.Show()
            Case "traire" : TroisiemeTraire.Show()
            Case "vaincre" : TroisiemeVaincre.Show()
            Case "valoir" : TroisiemeValoir.Show()
            Case "venir" : TroisiemeVenir.Show()
            Case "vivre" : TroisiemeVivre.Show()
            Case "voir" : TroisiemeVoir.Show()
            Case "vouloir" : TroisiemeVouloir.Show()
        End Select
    End Sub
End Module
