''' <summary>
''' Builds conjugation tables for verbs conjugated like "vouloir" and shows them in the Conjugaison
''' box. The stem is the infinitive minus its last six letters. Verbes_SelectedIndexChanged or the
''' Activated handler must set radical.Text, participe.Text and premiereL before any tense button is
''' used. Each simple-tense button appends padded endings to that stem and then colours them red.
''' The compound tenses pair an auxiliary with the participle and add no colour.
''' </summary>
Public Class TroisiemeVouloir

    ''' <summary>
    ''' First character of the infinitive. The simple tenses check it against a vowel list to pick
    ''' the elided "j'" for the first person.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of Aconjuguer applied to the form, kept so that reactivating the window does not
    ''' overwrite a verb picked in Verbes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' The labels are padded with tabs so the verb forms line up in one column. Index 6 is the
    ''' elided "j'" that replaces index 0 before a vowel, so the loops use only indices 0 to 5 in
    ''' order.
    ''' </summary>
    Dim pronom As String() = {"je " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9), "j' " + Chr(9) + Chr(9)}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        Dim terminaison As String()

        ' Every ending is padded to six characters, because the colouring loop below selects a
        ' fixed six characters before each line break.
        terminaison = {"eux   ", "eux   ", "eut   ", "oulons", "oulez ", "eulent"}

        Dim chaine_verbe As [String]
        Dim i As Integer
        chaine_verbe = ""

        For i = 0 To 5
            ' Only the first person is elided. For example, a verb starting with "é" would print
            ' "j'" while the other five lines keep their pronouns.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                chaine_verbe = chaine_verbe + pronom(6) + Chr(9) + radical.Text + terminaison(i) + vbCrLf
            Else
                chaine_verbe = chaine_verbe + pronom(i) + Chr(9) + radical.Text + terminaison(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = chaine_verbe
        Dim location As Integer = 1
        Do Until location = 0
            ' InStr is 1-based but Select takes a 0-based start. In the box each line ends in a
            ' single line feed, so location - 7 with length 6 covers the padded ending. For
            ' example, "je" + tabs + "v" + "eux   " puts the line feed at position 14, and
            ' Select(7, 6) covers "eux   ".
            location = InStr(location + 1, Conjugaison.Text, vbLf)
            If location = 0 Then Exit Do
            Conjugaison.Select(location - 7, 6)
            Conjugaison.SelectionColor() = Color.Red
        Loop


    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim terminaison As String()
        ' Imparfait endings are padded to eight characters, which matches Select(location - 9, 8)
        ' below. Changing an ending's length means changing both numbers together.
        terminaison = {"oulais  ", "oulais  ", "oulait  ", "oulions ", "ouliez  ", "oulaient"}

        Dim chaine_verbe As [String]
        Dim i As Integer
        chaine_verbe = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                chaine_verbe = chaine_verbe + pronom(6) + Chr(9) + radical.Text + terminaison(i) + vbCrLf
            Else
                chaine_verbe = chaine_verbe + pronom(i) + Chr(9) + radical.Text + terminaison(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = chaine_verbe
        Dim location As Integer = 1
        Do Until location = 0
            location = InStr(location + 1, Conjugaison.Text, vbLf)
            If location = 0 Then Exit Do
            ' The same offset rule as the present tense applies, with an eight-character ending:
            ' start at location - 9, length 8.
            Conjugaison.Select(location - 9, 8)
            Conjugaison.SelectionColor() = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        Dim terminaison As String()
        ' Future endings are padded to seven characters, which matches Select(location - 8, 7).
        terminaison = {"oudrai ", "oudras ", "oudra  ", "oudrons", "oudrez ", "oudront"}

        Dim chaine_verbe As [String]
        Dim i As Integer
        chaine_verbe = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                chaine_verbe = chaine_verbe + pronom(6) + Chr(9) + radical.Text + terminaison(i) + vbCrLf
            Else
                chaine_verbe = chaine_verbe + pronom(i) + Chr(9) + radical.Text + terminaison(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = chaine_verbe
        Dim location As Integer = 1
        Do Until location = 0
            location = InStr(location + 1, Conjugaison.Text, vbLf)
            If location = 0 Then Exit Do
            Conjugaison.Select(location - 8, 7)
            Conjugaison.SelectionColor() = Color.Red
        Loop

    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim terminaison As String()
        ' The imperative has only three persons and no pronoun column. Each line is just the stem
        ' plus a seven-character ending, so the same seven-character selection still lands on the
        ' ending.
        terminaison = {"euille ", "oulons ", "euillez"}

        Dim chaine_verbe As [String]
        Dim i As Integer
        chaine_verbe = ""

        For i = 0 To 2

            chaine_verbe = chaine_verbe + radical.Text + terminaison(i) + vbCrLf

        Next i
        Conjugaison.Text = chaine_verbe
        Dim location As Integer = 1
        Do Until location = 0
            location = InStr(location + 1, Conjugaison.Text, vbLf)
            If location = 0 Then Exit Do
            Conjugaison.Select(location - 8, 7)
            Conjugaison.SelectionColor() = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click

        Dim terminaison As String()
        ' Passé simple endings are padded to eight characters, the same width as the imparfait, so
        ' the colouring uses location - 9 and length 8.
        terminaison = {"oulus   ", "oulus   ", "oulut   ", "oulûmes ", "oulûtes ", "oulurent"}

        Dim chaine_verbe As [String]
        Dim i As Integer
        chaine_verbe = ""

        For i = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                chaine_verbe = chaine_verbe + pronom(6) + Chr(9) + radical.Text + terminaison(i) + vbCrLf
            Else
                chaine_verbe = chaine_verbe + pronom(i) + Chr(9) + radical.Text + terminaison(i) + vbCrLf
            End If
        Next i
        Conjugaison.Text = chaine_verbe
        Dim location As Integer = 1
        Do Until location = 0
            location = InStr(location + 1, Conjugaison.Text, vbLf)
            If location = 0 Then Exit Do
            Conjugaison.Select(location - 9, 8)
            Conjugaison.SelectionColor() = Color.Red
        Loop

    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click

        Dim auxilliaire As String()
        auxilliaire = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}

        Dim pronom As String()
        ' This local array hides the class field. Its first entry is already "j'" because every
        ' auxiliary here starts with a vowel, so no vowel check is needed.
        pronom = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Dim chaine_verbe = ""

        For i = 0 To 5
            ' Nothing is coloured in compound tenses. Each line is pronoun, tab, auxiliary and
            ' participe.Text, so the participle must already be set.
            chaine_verbe = chaine_verbe + pronom(i) + Chr(9) + auxilliaire(i) + participe.Text + vbCrLf

        Next i

        Conjugaison.Text = chaine_verbe
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim auxilliaire As String()
        ' The plus-que-parfait uses the imparfait of avoir, and the line layout is the same as in
        ' PasseCompose_Click.
        auxilliaire = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}

        Dim pronom As String()
        pronom = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Dim chaine_verbe = ""

        For i = 0 To 5
            chaine_verbe = chaine_verbe + pronom(i) + Chr(9) + auxilliaire(i) + participe.Text + vbCrLf

        Next i

        Conjugaison.Text = chaine_verbe
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim auxilliaire As String()
        ' The passé antérieur uses the passé simple of avoir. The local pronoun list starts with
        ' "j'" for the same reason as in the other compound tenses.
        auxilliaire = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}

        Dim pronom As String()
        pronom = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Dim chaine_verbe = ""

        For i = 0 To 5
            chaine_verbe = chaine_verbe + pronom(i) + Chr(9) + auxilliaire(i) + participe.Text + vbCrLf

        Next i

        Conjugaison.Text = chaine_verbe
    End Sub


    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim auxilliaire As String()
        ' The futur antérieur uses the future of avoir, and its first entry "aurai" also takes
        ' "j'".
        auxilliaire = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}

        Dim pronom As String()
        pronom = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Dim chaine_verbe = ""

        For i = 0 To 5
            chaine_verbe = chaine_verbe + pronom(i) + Chr(9) + auxilliaire(i) + participe.Text + vbCrLf

        Next i

        Conjugaison.Text = chaine_verbe
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged

        ''Change le texte affiché pour l'infinitif ainsi que le radical (infinitif - "ouloir" > "v")
        infinitif.Text = Verbes.SelectedItem.ToString()
        ' Removing six characters keeps the part before "ouloir", so "vouloir" (7 letters) gives
        ' "v" and the participle "voulu". An item shorter than six characters makes Substring
        ' throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)

        ''Change le texte affiché pour le participe passé
        participe.Text = radical.Text + "oulu"

        ' This is set after the radical so that the simple tenses have the stem and the first
        ' letter together when a tense button is clicked.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs each time the window is activated and resets everything from Aconjuguer only when
    ''' Aconjuguer has changed, so a verb picked in Verbes is kept when the window regains focus.
    ''' </summary>
    Private Sub TroisiemeVouloir_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This comparison is what keeps a verb chosen in Verbes. Verbes does not update
        ' dernierAconjuguer, so only a new Aconjuguer value passes this point.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        ''Change le texte affiché pour l'infinitif ainsi que le radical (infinitif - "ouloir" > "v")
        infinitif.Text = Aconjuguer
        ' This uses the same six-character cut as the Verbes handler, so both entry points produce
        ' the same stem, participle and first letter.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 6)

        ''Change le texte affiché pour le participe passé
        participe.Text = radical.Text + "oulu"

        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
