''' <summary>
''' A form that conjugates one verb whose infinitive it reads from a module value. Load derives a
''' stem by dropping the infinitive's last six characters, a participle as stem plus "u", and the
''' first letter. Each simple-tense button builds six lines of pronoun, stem and padded ending, and
''' then colours each ending red. Each compound-tense button builds pronoun, auxiliary and
''' participle with no colouring. Every handler reads values set in Load, so Load must run before
''' any button is used.
''' </summary>
Public Class TroisiemePouvoir

    ''' <summary>
    ''' Holds the first character of the infinitive, set in Load, and compared with lowercase vowels
    ''' and "é" to choose the elided first-person pronoun.
    ''' </summary>
    Private premiereL As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order; index 6 is the elided form that replaces index
    ''' 0 when the verb starts with a vowel. The tabs pad short pronouns so the stems line up in one
    ''' column.
    ''' </summary>
    Private pronom() As String = New String(6) {"je " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, _
                                                "il, elle, on ", "nous " & ControlChars.Tab, _
                                                "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab, "j' " & ControlChars.Tab & ControlChars.Tab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim compteur, find As Integer
        Dim texte As String
        ' Every ending is padded to exactly six characters, for example "eux" plus three spaces,
        ' because the colouring loop below selects a fixed width of six.
        Dim suffixe() As String = New String(5) {"eux" & "   ", "eux" & "   ", "eut" & "   ", "ouvons", "ouvez ", "euvent"}
        texte = ""
        compteur = 0
        Do
            ' Only the first person (compteur = 0) switches to pronom(6); the other persons always
            ' use their own index.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & suffixe(compteur) & ControlChars.NewLine
            Else
                texte = texte & pronom(compteur) & ControlChars.Tab & radical.Text & suffixe(compteur) & ControlChars.NewLine
            End If
            compteur += 1
        Loop While compteur < 6
        Conjugaison.Text = texte
        ' Starting at 1 makes the first InStr search begin at position 2, and each later search
        ' starts just past the previous line feed.
        find = 1
        Do While find <> 0
            find = InStr(find + 1, Conjugaison.Text, ControlChars.Lf)
            If find = 0 Then Exit Do
            ' InStr returns a 1-based position, but Select takes a 0-based start, so find - 7 is
            ' the start of the six characters just before the line feed. A line feed at position
            ' 30 selects characters 23 to 28. This arithmetic holds only if each line ends in a
            ' single line-feed character in the text read back.
            Conjugaison.Select(find - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim compteur, find As Integer
        Dim texte As String
        ' These endings are padded to eight characters to match "ouvaient", the longest, and the
        ' selection below uses find - 9 and a width of 8.
        Dim suffixe() As String = New String(5) {"ouvais  ", "ouvais  ", "ouvait  ", "ouvions ", "ouviez  ", "ouvaient"}
        texte = ""
        compteur = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & suffixe(compteur) & ControlChars.NewLine
            Else
                texte = texte & pronom(compteur) & ControlChars.Tab & radical.Text & suffixe(compteur) & ControlChars.NewLine
            End If
            compteur += 1
        Loop While compteur < 6
        Conjugaison.Text = texte
        find = 1
        Do While find <> 0
            find = InStr(find + 1, Conjugaison.Text, ControlChars.Lf)
            If find = 0 Then Exit Do
            Conjugaison.Select(find - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim compteur, find As Integer
        Dim texte As String
        ' These endings are padded to seven characters, so "ourra" gets two spaces, and they are
        ' highlighted with find - 8 and a width of 7.
        Dim suffixe() As String = New String(5) {"ourrai " & "", "ourras " & "", "ourra " & " ", "ourrons", "ourrez ", "ourront"}
        texte = ""
        compteur = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & suffixe(compteur) & ControlChars.NewLine
            Else
                texte = texte & pronom(compteur) & ControlChars.Tab & radical.Text & suffixe(compteur) & ControlChars.NewLine
            End If
            compteur += 1
        Loop While compteur < 6
        Conjugaison.Text = texte
        find = 1
        Do While find <> 0
            find = InStr(find + 1, Conjugaison.Text, ControlChars.Lf)
            If find = 0 Then Exit Do
            Conjugaison.Select(find - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim compteur, find As Integer
        Dim texte As String
        ' These endings are padded to five characters to match "urent", and they are highlighted
        ' with find - 6 and a width of 5.
        Dim suffixe() As String = New String(5) {"us" & "   ", "us" & "   ", "ut" & "   ", "ûm" & "es ", "û" & "tes " & "", "urent"}

        texte = ""
        compteur = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & suffixe(compteur) & ControlChars.NewLine
            Else
                texte = texte & pronom(compteur) & ControlChars.Tab & radical.Text & suffixe(compteur) & ControlChars.NewLine
            End If
            compteur += 1
        Loop While compteur < 6
        Conjugaison.Text = texte
        find = 1
        Do While find <> 0
            find = InStr(find + 1, Conjugaison.Text, ControlChars.Lf)
            If find = 0 Then Exit Do
            Conjugaison.Select(find - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim compteur As Integer
        Dim texte As String
        Dim suffixe() As String = New String(5) {"ai ", "as ", "a ", "avons " & "", "avez ", "ont "}
        ' This local array hides the field. Its first entry is always the elided "j'" because the
        ' auxiliary that follows starts with a vowel, so no first-letter test is needed here.
        Dim pronom() As String = New String(5) {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, _
                                                "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        texte = ""
        compteur = 0
        Do
            ' The word order is pronoun, auxiliary, then the participle from Load. The participle
            ' varies in length, so this tense does no red highlighting.
            texte = texte & pronom(compteur) & ControlChars.Tab & suffixe(compteur) & participe.Text & ControlChars.NewLine
            compteur += 1
        Loop While compteur < 6
        Conjugaison.Text = texte
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim compteur As Integer
        Dim texte As String
        ' These are imperfect forms of the auxiliary, paired with the same elided pronoun list and
        ' participle as the other compound tenses.
        Dim suffixe() As String = New String(5) {"avais " & "", "avais " & "", "avait " & "", "avions ", "aviez " & "", "avaient " & ""}
        Dim pronom() As String = New String(5) {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, _
                                                "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        texte = ""
        compteur = 0
        Do
            texte = texte & pronom(compteur) & ControlChars.Tab & suffixe(compteur) & participe.Text & ControlChars.NewLine
            compteur += 1
        Loop While compteur < 6
        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim compteur As Integer
        Dim texte As String
        ' These auxiliary forms carry "û" in the plural, which matches the simple past endings
        ' used above.
        Dim suffixe() As String = New String(5) {"eus " & "", "eus " & "", "eut " & "", "eûmes ", "eûtes " & "", "eurent " & ""}
        Dim pronom() As String = New String(5) {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, _
                                                "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        texte = ""
        compteur = 0
        Do
            texte = texte & pronom(compteur) & ControlChars.Tab & suffixe(compteur) & participe.Text & ControlChars.NewLine
            compteur += 1
        Loop While compteur < 6
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim compteur As Integer
        Dim texte As String
        ' These are future forms of the auxiliary; the output layout is the same as in the other
        ' compound tenses.
        Dim suffixe() As String = New String(5) {"aurai " & "", "auras " & "", "aura ", "aurons " & "", "aurez ", "auront " & ""}
        Dim pronom() As String = New String(5) {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, _
                                                "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        texte = ""
        compteur = 0
        Do
            texte = texte & pronom(compteur) & ControlChars.Tab & suffixe(compteur) & participe.Text & ControlChars.NewLine
            compteur += 1
        Loop While compteur < 6
        Conjugaison.Text = texte
    End Sub

    Private Sub TroisiemePouvoir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form depends on this module value being set before it opens.
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' This cuts the last six characters off the infinitive, so a nine-letter infinitive leaves
        ' a three-letter stem. An infinitive shorter than six characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)
        participe.Text = radical.Text & "u"
        ' The first character is kept case-sensitively as written, so an uppercase first vowel
        ' does not trigger the elided pronoun.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
