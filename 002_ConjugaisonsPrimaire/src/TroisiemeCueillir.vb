''' <summary>
''' Displays the conjugation of one verb in a rich text box, one tense per button. Picking an
''' infinitive in Verbes, or activating the form after Aconjuguer has changed, derives the stem, the
''' past participle and the first letter, and stores them in radical, participe and premiereL. The
''' simple-tense buttons build each line from a pronoun, a tab, the stem and a space-padded ending,
''' then color each ending red. The compound-tense buttons build each line from a pronoun, an
''' auxiliary form and the participle, with no coloring. The buttons read whatever these fields
''' hold, so they show a real verb only after one of the two setters has run.
''' </summary>
Public Class TroisiemeCueillir

    ''' <summary>
    ''' First character of the infinitive, which the simple tenses test to choose the elided
    ''' pronoun. Until a verb is applied it is Nothing, which equals none of the tested letters, so
    ''' "je" is used.
    ''' </summary>
    Dim premiereL As String
    Dim dernierAconjuguer As String

    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order, and index 6 replaces index 0 before a vowel.
    ''' Shorter pronouns get extra tabs so that the stems line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9), "j' " + Chr(9) + Chr(9)}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        Dim a As String
        ' Endings are padded with spaces to one width, three characters here, so the loop below
        ' can select a fixed count of characters before each line break.
        Dim terminaisons() As String = {"e  ", "es ", "e  ", "ons", "ez ", "ent"}
        Dim i As Integer

        a = "" 'le texte de base 

        For i = 0 To 5


            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                a = a + pronom(6) + Chr(9) + radical.Text + terminaisons(i) + Chr(13) + Chr(10)

            Else
                a = a + pronom(i) + Chr(9) + radical.Text + terminaisons(i) + Chr(13) + Chr(10)
            End If
        Next i

        Conjugaison.Text = a

        ' InStr positions are 1-based. Each search starts just past the previous line feed, so
        ' every line is visited once, and the loop ends when InStr returns 0.
        Dim d As Integer = 1
      
        Do While d <> 0

            d = InStr(d + 1, Conjugaison.Text, Chr(10))
            If d = 0 Then Exit Do
            Conjugaison.Select(d - 4, 3) 'sélection 
            Conjugaison.SelectionColor = Color.Red 'couleur
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim a As String
        ' The endings are padded to five characters, which is why the selection below uses d - 6
        ' and a length of 5.
        Dim terminaisons() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim i As Integer

        a = "" 'le texte de base 

        For i = 0 To 5


            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                a = a + pronom(6) + Chr(9) + radical.Text + terminaisons(i) + Chr(13) + Chr(10)

            Else
                a = a + pronom(i) + Chr(9) + radical.Text + terminaisons(i) + Chr(13) + Chr(10)
            End If
        Next i

        Conjugaison.Text = a

        Dim d As Integer = 1

        Do While d <> 0

            d = InStr(d + 1, Conjugaison.Text, Chr(10))
            If d = 0 Then Exit Do
            Conjugaison.Select(d - 6, 5) 'sélection 
            Conjugaison.SelectionColor = Color.Red 'couleur
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        Dim a As String
        ' The endings carry their "er" and are appended to the stem, so "cueill" gives
        ' "cueillerai".
        Dim terminaisons() As String = {"erai ", "eras ", "era  ", "erons", "erez ", "eront"}
        Dim i As Integer

        a = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                a = a + pronom(6) + Chr(9) + radical.Text + terminaisons(i) + Chr(13) + Chr(10)
            Else
                a = a + pronom(i) + Chr(9) + radical.Text + terminaisons(i) + Chr(13) + Chr(10)
            End If
        Next i

        Conjugaison.Text = a

        Dim d As Integer = 1

        Do While d <> 0
            d = InStr(d + 1, Conjugaison.Text, Chr(10))
            If d = 0 Then Exit Do
            Conjugaison.Select(d - 6, 5) 'sélection 
            Conjugaison.SelectionColor = Color.Red 'couleur
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click

        Dim a As String
        ' There are only three imperative forms, written without pronouns. Each line holds just
        ' the stem and the ending, so the three-character selection still lands on the ending.
        Dim terminaisons() As String = {"e  ", "ons", "ez "}
        Dim i As Integer

        a = ""
        For i = 0 To 2

            a = a + radical.Text + terminaisons(i) + Chr(13) + Chr(10)

        Next i

        Conjugaison.Text = a

        Dim d As Integer = 1

        Do While d <> 0
            d = InStr(d + 1, Conjugaison.Text, Chr(10))
            If d = 0 Then Exit Do
            Conjugaison.Select(d - 4, 3) 'sélection 
            Conjugaison.SelectionColor = Color.Red 'couleur
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim a As String
        Dim terminaisons() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim i As Integer

        a = "" 'le texte de base 

        For i = 0 To 5


            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                a = a + pronom(6) + Chr(9) + radical.Text + terminaisons(i) + Chr(13) + Chr(10)

            Else
                a = a + pronom(i) + Chr(9) + radical.Text + terminaisons(i) + Chr(13) + Chr(10)
            End If
        Next i

        Conjugaison.Text = a

        Dim d As Integer = 1

        Do While d <> 0

            d = InStr(d + 1, Conjugaison.Text, Chr(10))
            If d = 0 Then Exit Do
            Conjugaison.Select(d - 6, 5) 'sélection 
            Conjugaison.SelectionColor = Color.Red 'couleur
        Loop

    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim auxiliaire As String() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Every auxiliary form here starts with a vowel, so index 0 is fixed to "j' " and
        ' premiereL is not read.
        Dim pronompasse() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Dim a As String
        Dim i As Integer

        a = ""
        For i = 0 To 5
            ' The participle is not padded and no coloring loop follows, so the lines are shown
            ' uncolored.
            a = a + pronompasse(i) + Chr(9) + auxiliaire(i) + participe.Text + Chr(13) + Chr(10)
        Next i

        Conjugaison.Text = a

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Only the auxiliary array differs between the four compound tenses.
        Dim auxiliaire As String() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronompasse() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Dim a As String
        Dim i As Integer

        a = ""
        For i = 0 To 5
            a = a + pronompasse(i) + Chr(9) + auxiliaire(i) + participe.Text + Chr(13) + Chr(10)
        Next i

        Conjugaison.Text = a
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim auxiliaire As String() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronompasse() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Dim a As String
        Dim i As Integer

        a = ""
        For i = 0 To 5
            a = a + pronompasse(i) + Chr(9) + auxiliaire(i) + participe.Text + Chr(13) + Chr(10)

        Next i

        Conjugaison.Text = a
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim auxiliaire As String() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronompasse() As String = {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}

        Dim a As String
        Dim i As Integer

        a = ""
        For i = 0 To 5
            a = a + pronompasse(i) + Chr(9) + auxiliaire(i) + participe.Text + Chr(13) + Chr(10)

        Next i

        Conjugaison.Text = a
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString 'on change le verbe d'infinitif
        ' The infinitive must have at least two characters, or Substring gets a negative length
        ' and throws. For "cueillir" the stem is "cueill" and the participle "cueilli".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2) 'on actualise le radical en enlevant les deux dernières lettres de l'infinitif (ir)
        participe.Text = radical.Text + "i" 'on ajoute 'i' au participe passé
        ' The first letter is taken from the infinitive rather than the stem.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeCueillir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub TroisiemeCueillir_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires each time the form regains focus. The verb is reset from Aconjuguer only
        ' when it has changed since it was last applied, so a choice made in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before the fields are updated, so the next activation with the
        ' same Aconjuguer returns at the comparison above.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer  'on change le verbe d'infinitif
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2) 'on actualise le radical en enlevant les deux dernières lettres de l'infinitif (ir)
        participe.Text = radical.Text + "i" 'on ajoute 'i' au participe passé
        ' The derivation is the same as in Verbes_SelectedIndexChanged, with the same
        ' two-character minimum.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
