Public Class PremierGroupeEler
    Dim premiereL As String ' Variable qui récupère la 1ère lettre du verbe
    Dim dernierAconjuguer As String
    'On déclare la variable de la formation des temps(phrases a completer)
    Private pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab} 'Mon tableau des pronoms

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click 'Mon bouton "Présent"
        Dim y, i As Integer
        ' Every entry must keep the same length as the Select window below. The radical keeps a
        ' single l, so "le" and "lent" supply the doubled l, as "appel" + "le" gives "appelle"
        ' while "ons" gives "appelons".
        Dim Temps() As String = {"le  ", "les ", "le  ", "ons ", "ez  ", "lent"}
        Dim Conj As String

        Conj = ""
        For i = 0 To 5
            ' Only these six lowercase letters pick the elided "j'" from pronom(6), and only on
            ' the first row. Any other first letter, including an uppercase or another accented
            ' vowel, gets "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                'si i vaut 0 et que la première lettre du verbe ces voyelles alors on applique le tableau des pronoms use contractés sinon on applique le tableau usuels
                Conj = Conj + pronom(6) & vbTab & radical.Text + Temps(i) + vbCrLf
            Else
                Conj = Conj + pronom(i) & vbTab & radical.Text + Temps(i) + vbCrLf 'On ajoute le jusqu'à ce que i soit égale à 5
            End If
        Next
        Conjugaison.Text = Conj
        y = 1
        Do While y <> 0
            ' The search starts just past the previous line feed, so each row is coloured once.
            ' The last row also ends with vbCrLf, so all six rows are reached before InStr returns
            ' 0.
            y = InStr(y + 1, Conjugaison.Text, Chr(10)) 'on va rechercher la position du caractere 10 dans la phrase 'conjugaison.text'
            If y = 0 Then Exit Do
            ' InStr gives a one-based position but Select is zero-based, so y - 5 starts four
            ' characters before the line feed at zero-based y - 1. Each present ending is padded
            ' to four characters so this fixed window always covers it; with "appel" the nous row
            ' highlights "ons ".
            Conjugaison.Select(y - 5, 4) 'on va sélectionner 4 caracteres a partir de y-5 sans dépasser y
            Conjugaison.SelectionColor = Color.Red 'et mettre ces caractères en rouge
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim y, i As Integer
        Dim Temps() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim Conj As String

        Conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                'si i vaut 0 et que la première lettre du verbe ces voyelles alors on applique le tableau des pronoms use contractés sinon on applique le tableau usuels
                Conj = Conj + pronom(6) & vbTab & radical.Text + Temps(i) + vbCrLf
            Else
                Conj = Conj + pronom(i) & vbTab & radical.Text + Temps(i) + vbCrLf 'On ajoute le jusqu'à ce que i soit égale à 5
            End If
        Next
        Conjugaison.Text = Conj
        y = 1
        Do While y <> 0
            y = InStr(y + 1, Conjugaison.Text, Chr(10)) 'on va rechercher la position du caractere 10 dans la phrase 'conjugaison.text'
            If y = 0 Then Exit Do
            ' This is the same arithmetic as the present with five-character endings: start at y -
            ' 6 and take five.
            Conjugaison.Select(y - 6, 5) 'on va sélectionner 5 caracteres a partir de y-6 sans dépasser y
            Conjugaison.SelectionColor = Color.Red 'et mettre ces caractères en rouge
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim y, i As Integer
        Dim Temps() As String = {"lerai ", "leras ", "lera  ", "lerons", "lerez ", "leront"}
        Dim Conj As String

        Conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                'si i vaut 0 et que la première lettre du verbe ces voyelles alors on applique le tableau des pronoms use contractés sinon on applique le tableau usuels
                Conj = Conj + pronom(6) & vbTab & radical.Text + Temps(i) + vbCrLf
            Else
                Conj = Conj + pronom(i) & vbTab & radical.Text + Temps(i) + vbCrLf 'On ajoute le jusqu'à ce que i soit égale à 5
            End If
        Next
        Conjugaison.Text = Conj
        y = 1
        Do While y <> 0
            y = InStr(y + 1, Conjugaison.Text, Chr(10)) 'on va rechercher la position du caractere 10 dans la phrase 'conjugaison.text'
            If y = 0 Then Exit Do
            ' The futur endings are six characters, so the window starts at y - 7. Each ending
            ' carries the second l, as in "appellerai".
            Conjugaison.Select(y - 7, 6) 'on va sélectionner 6 caracteres a partir de y-7 sans dépasser y
            Conjugaison.SelectionColor = Color.Red 'et mettre ces caractères en rouge
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim y, i As Integer
        Dim Temps() As String = {"le ", "ons", "ez "} 'On crée le tableau des terminaisons
        Dim Conj As String

        Conj = "" 'On crée cette variable Conj pour contenir toute la phrase qui sera contenue dans conjugaison.text
        For i = 0 To 2 'On exécute le programme à partir de 0 jusqu'à 2
            Conj = Conj + radical.Text + Temps(i) + vbCrLf 'On ajoute le radical + temps qu'on aura voulu Plus a la ligne vbcrlf
            'On concatene donc le radical avec les différents suffixes et on passe a la ligne a chaque fois.
        Next 'On boucle pendant que i est inferieur ou égal à 2
        Conjugaison.Text = Conj
        y = 1 ''On va utiliser y comme position pour la sélection du texte
        Do While y <> 0 'tant y <> 0 , si y = 0 alors exit
            y = InStr(y + 1, Conjugaison.Text, Chr(10)) ' On va rechercher la position en chiffre du caractere 10 (code ascii) dans la variable conjugaison.text
            If y = 0 Then Exit Do 'Si la position du caractere 10 vaut 0 alors on ne change rien sinon on passe à la ligne suivante.
            ' The imperative endings are three characters long, so the window starts at y - 4.
            Conjugaison.Select(y - 4, 3) ' y-4 nous permet de sélectionner les 3 derniers caracteres de chaque ligne.
            Conjugaison.SelectionColor = Color.Red ' et amsi on peut changer la couleur a n'importe quelle ligne puisqu'elle correpond à la progression de l'affichage de conjugaison.text
        Loop

    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim y, i As Integer
        Dim Temps() As String = {"ai   ", "as   ", "a    ", "âmes ", "âtes ", "èrent"}
        Dim Conj As String

        Conj = ""
        For i = 0 To 5 'On exécute le programme à partir de 0 jusqu'à 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                'si i vaut 0 et que la première lettre du verbe ces voyelles alors on applique le tableau des pronoms use contractés sinon on applique le tableau usuels
                Conj = Conj + pronom(6) & vbTab & radical.Text + Temps(i) + vbCrLf
            Else
                Conj = Conj + pronom(i) & vbTab & radical.Text + Temps(i) + vbCrLf 'On ajoute le jusqu'à ce que i soit égale à 5
            End If
        Next
        Conjugaison.Text = Conj
        y = 1
        Do While y <> 0 'tant y <> 0 , si y = 0 alors exit
            y = InStr(y + 1, Conjugaison.Text, Chr(10)) ' On va rechercher la position en chiffre du caractere 10 (code ascii) dans la variable conjugaison.text
            If y = 0 Then Exit Do 'Si la position du caractere 10 vaut 0 alors on ne change rien sinon on passe à la ligne suivante.
            ' The passé simple endings are padded to five characters to match the window that
            ' starts at y - 6.
            Conjugaison.Select(y - 6, 5)
            Conjugaison.SelectionColor = Color.Red ' et amsi on peut changer la couleur a n'importe quelle ligne puisqu'elle correpond à la progression de l'affichage de conjugaison.text
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim avoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "} 'On crée de nouveau un tableau de variables qui nous aidera a faire la conjugaison du passé-composé.
        ' The first entry is always the elided "j'" because every auxiliary form used in these
        ' tenses begins with a vowel.
        Dim pronomAvoir() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab} 'Les pronoms devant l'auxiliaire avoir
        Dim i As Integer 'i, la variable d'incrémentation
        Dim Conj As String 'La variable conjugaison

        Conj = "" 'On initialise conj en tant que vide
        For i = 0 To 5 'boucle de 0 à 5, on commence donc sur une valeur et on la monte jusqu'à 5
            ' Compound tenses get no highlighting. Only the participle, the radical plus "é",
            ' follows the auxiliary.
            Conj = Conj + pronomAvoir(i) & vbTab & avoir(i) & participe.Text + vbCrLf 'pronomAvoir(0 à 5) et avoir(i) qui va de 0 à 5 et à la fin de chaque passage dans la boucle, un passage a la ligne
        Next 'on boucle donc on retourne à la précédent boucle
        Conjugaison.Text = Conj 'Donc Conjugaison (un texte unicode) va contenir la variable Conj (une chaine de caractère infinie)
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim avoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "} 'On crée un tableau de variables
        Dim pronomAvoir() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim Conj As String

        Conj = ""
        For i = 0 To 5
            Conj = Conj + pronomAvoir(i) & vbTab & avoir(i) & participe.Text + vbCrLf 'On ajoute avoir au participe passé tant que i ne vaut pas 5
        Next
        Conjugaison.Text = Conj
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim avoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomAvoir() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim Conj As String

        Conj = ""
        For i = 0 To 5
            Conj = Conj + pronomAvoir(i) & vbTab & avoir(i) & participe.Text + vbCrLf
        Next
        Conjugaison.Text = Conj
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim avoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomAvoir() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim Conj As String

        Conj = ""
        For i = 0 To 5
            Conj = Conj + pronomAvoir(i) & vbTab & avoir(i) & participe.Text + vbCrLf
        Next
        Conjugaison.Text = Conj
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Some list items carry trailing spaces, so the trim must come before the last two letters
        ' are cut. Without it, "chanceler    " would give a radical ending in spaces.
        Me.infinitif.Text = Verbes.SelectedItem.ToString.Trim(" "c) 'La selection de l'item de la comboBox est mis en tant que infinitif.text
        'Trim supprime les espaces au début et à la fin de la chaine
        Me.radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        'Substring fonctionne sur la formule suivante: .Substring(position a partir de laquelle on conserve les caracteres, nombre de caracteres a conserver)
        Me.participe.Text = radical.Text & "é"
        premiereL = infinitif.Text.Substring(0, 1)
        'premiereL est égale à la première lettre de l'infinitif
    End Sub

    Private Sub PremierGroupeEler_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated runs each time the form becomes active again. It resets all three labels from
        ' AconjuguerG1 only when it has changed since it was last applied, so a verb picked in
        ' Verbes is kept.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        infinitif.Text = AconjuguerG1 ' Donc lorsque l'on sélectionne un verbe sur la Page d'accueil on récupère le verbe saisi 'AconjuguerG1' du module 'ModulePremierGroupe'.
        ' The infinitive must have at least two characters, or Substring throws. For example,
        ' "appeler" gives the radical "appel" and the participle "appelé".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2) 'On extrait le radical du verbe infinitif dans AconjuguerG1 ( module )
        participe.Text = radical.Text & "é" 'on ajoute é au radical pour former le participe passé
        premiereL = infinitif.Text.Substring(0, 1) 'On extrait la 1ere lettre du verbe.
    End Sub
End Class
