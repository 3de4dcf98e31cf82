Public Class TroisiemeTraire
    Dim premiereL As String 'Cette variable contiendra la premiere lettre de l'infinitif
    Dim dernierAconjuguer As String 'Dernier verbe reçu du menu principal
    ''' <summary>
    ''' Entries 0 to 5 follow person order; entry 6, "j' ", only replaces "je" before a vowel. Tabs
    ''' pad the short pronouns so the stems line up; "il, elle, on " is long enough without one.
    ''' </summary>
    Dim pronom() As String = {"je " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9), "j' " & Chr(9) & Chr(9)} ' Les pronoms
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Le présent des Verbes du troisieme groupe se terminant par "traire" Soit (abstraire, distraire, extraire, soustraire)
        Dim i As Integer
        ' Every ending is padded to four characters because the colouring loop always selects four
        ' characters before each line feed.
        Dim present() As String = {"is  ", "is  ", "it  ", "yons", "yez ", "ient"} 'is (Tu), is(je)
        Dim texte As String = ""
        For i = 0 To 5
            'On y ajoute une terminaison parmi les différentes propositions
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & Chr(9) & radical.Text & present(i) & Chr(13) & Chr(10)
            Else
                texte = texte & pronom(i) & Chr(9) & radical.Text & present(i) & Chr(13) & Chr(10)
            End If
        Next
        Conjugaison.Text = texte ' On l'affiche dans le champs Conjugaison 
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Ici on colorie la terminaison pour mieux la mettre en exergue.                           '
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim loc As Integer = 1
        ' InStr is 1-based and Select is 0-based, so loc - 5 is where the four characters before
        ' the line feed start. This holds only if Text keeps one Chr(10) per line break, which is
        ' how a RichTextBox stores the Chr(13) Chr(10) it was given. Example: "nous " + 2 tabs +
        ' "tra" + "yons" puts the line feed at 15, and Select(10, 4) takes "yons".
        Do While Not (loc = 0)
            ' Each search starts just after the previous line feed and stops when none is left.
            loc = InStr(loc + 1, Conjugaison.Text, Chr(10))
            If loc = 0 Then Exit Do
            Conjugaison.[Select](loc - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' L'imparfait des Verbes du troisieme groupe se terminant par "traire" Soit (abstraire, distraire, extraire, soustraire)
        ' la terminaison est la meme pour tous les verbes de ce groupe.
        Dim i As Integer
        ' All six endings are six characters wide to match Select(loc - 7, 6).
        Dim imparfait() As String = {"yais  ", "yais  ", "yait  ", "yions ", "yiez  ", "yaient"} ' ais(je), ait(il), aient(eux)
        Dim texte As String = ""
        For i = 0 To 5
            'On y ajoute une terminaison parmi les différentes propositions
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & Chr(9) & radical.Text & imparfait(i) & Chr(13) & Chr(10)
            Else
                texte = texte & pronom(i) & Chr(9) & radical.Text & imparfait(i) & Chr(13) & Chr(10)
            End If
        Next
        Conjugaison.Text = texte
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Ici on colorie la terminaison pour mieux la mettre en exergue.                           '
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim loc As Integer = 1
        Do While Not (loc = 0)
            loc = InStr(loc + 1, Conjugaison.Text, Chr(10))
            If loc = 0 Then Exit Do
            Conjugaison.[Select](loc - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub


    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Le futur simple des Verbes du troisieme groupe se terminant par "traire" Soit (abstraire, distraire, extraire, soustraire)
        ' la terminaison est la meme pour tous les verbes de ce groupe.
        Dim i As Integer
        ' All endings are five characters wide to match Select(loc - 6, 5).
        Dim futur() As String = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim texte As String = ""
        For i = 0 To 5
            'On y ajoute une terminaison parmi les différentes propositions
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte = texte & pronom(6) & Chr(9) & radical.Text & futur(i) & Chr(13) & Chr(10)
            Else
                texte = texte & pronom(i) & Chr(9) & radical.Text & futur(i) & Chr(13) & Chr(10)
            End If
        Next
        Conjugaison.Text = texte
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' Ici on colorie la terminaison pour mieux la mettre en exergue.                           '
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim loc As Integer = 1
        Do While Not (loc = 0)
            loc = InStr(loc + 1, Conjugaison.Text, Chr(10))
            If loc = 0 Then Exit Do
            Conjugaison.[Select](loc - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' l'Imperatif des Verbes du troisième groupe se terminant par "Traire" Soit (abstraire, distraire, extraire, soustraire) 
        Dim i As Integer
        Dim futur() As String = {"is  ", "yons", "yez "}
        Dim texte As String = ""
        ' The imperative has three persons (tu, nous, vous) and no pronouns.
        For i = 0 To 2
            texte = texte & radical.Text & futur(i) & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte

        ' Ici on colorie la terminaison pour mieux la mettre en exergue.                           
        Dim loc As Integer = 1
        Do While Not (loc = 0)
            loc = InStr(loc + 1, Conjugaison.Text, Chr(10))
            If loc = 0 Then Exit Do
            ' The same four-character rule as the present applies, so "is" and "yez" stay padded.
            Conjugaison.[Select](loc - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Conjugaison.Text = "N'existe pas pour ce verbe" ' On l'affiche dans le champs Conjugaison
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Le Passé composé                                        '
        Dim Aux() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "} ' L'auxialire "avoir" conjugué au present
        ' The first pronoun is always "j' " because every form of "avoir" in these tenses starts
        ' with a vowel. The compound tenses are not coloured.
        Dim pronomCompose() As String = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)} ' Les pronoms
        Dim i As Integer
        Dim texte As String = ""
        For i = 0 To 5
            texte = texte & pronomCompose(i) & Chr(9) & Aux(i) & participe.Text & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte ' On l'affiche dans le champs Conjugaison
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Le plus que parfait                                    '
        Dim aux() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "} ' L'auxialire "avoir" conjugué a l'imparfait
        Dim pronomCompose() As String = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)} 'Les pronoms
        Dim i As Integer
        Dim texte As String = ""
        For i = 0 To 5
            texte = texte & pronomCompose(i) & Chr(9) & aux(i) & participe.Text & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte ' On l'affiche dans le champs Conjugaison 
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Le passé anterieur                                    '
        Dim aux() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "} ' L'auxialire "avoir" conjugué au passé simple
        Dim pronomCompose() As String = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)} ' Les pronoms
        Dim i As Integer
        Dim texte As String = ""
        For i = 0 To 5
            texte = texte & pronomCompose(i) & Chr(9) & aux(i) & participe.Text & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte ' On l'affiche dans le champs Conjugaison 
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Le futur antérieur                                    '
        Dim aux() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "} ' L'auxialire "avoir" conjugué au futur
        Dim pronomCompose() As String = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9)} ' les pronoms
        Dim i As Integer
        Dim texte As String = ""
        For i = 0 To 5
            texte = texte & pronomCompose(i) & Chr(9) & aux(i) & participe.Text & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte ' On l'affiche dans le champs Conjugaison
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString() ' L'infinitif devient celui sélectionné dans la liste déroulante
        ' This drops the last three letters ("ire"), so "extraire" gives "extra" and the
        ' participle "extrait". An infinitive under three characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3) ' On extrais le radical de l'infinitif de la longueur de l'infinitif - la terminaison 
        participe.Text = radical.Text & "it" ' On ajoute "it" au radical pour avoir le participe passé.
        ' An empty infinitive makes Substring throw here.
        premiereL = infinitif.Text.Substring(0, 1) ' On extraits la premiere lettre de l'infinitif pour savoir si elle est une voyelle ou (h muet)
    End Sub


    ''' <summary>
    ''' Activated fires each time the form regains focus; these four fields are rebuilt from
    ''' Aconjuguer only when it differs from the verb last taken from the menu.
    ''' </summary>
    Private Sub TroisiemeTraire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer ' On initialise l'infinitif avec le verbe que l'utilisateur a sélectionné a partir du menu principal
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3) ' On extrais le radical de l'infinitif de la longueur de l'infinitif - la terminaison 
        participe.Text = radical.Text & "it" ' On ajoute "it" au radical pour avoir le participe passé.
        premiereL = infinitif.Text.Substring(0, 1) ' On extraits la premiere lettre de l'infinitif pour savoir si elle est une voyelle ou (h muet)
    End Sub
End Class
