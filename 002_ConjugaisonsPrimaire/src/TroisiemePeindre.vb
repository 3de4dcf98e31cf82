''' <summary>
''' Builds French conjugation tables for verbs whose stem is the infinitive minus its last four
''' letters, with endings such as -ns, -gnons and -ndrai. Choosing a verb in Verbes, or activating
''' the form with a new Aconjuguer, fills infinitif, radical, participe and premiereL. Each tense
''' button reads those values and writes a six-line table into the Conjugaison rich text box. Simple
''' tenses join pronoun, tab, radical and a space-padded ending, then colour each ending red by
''' finding line breaks. Compound tenses join pronoun, auxiliary and participe with no colouring, so
''' a verb must be set before any button gives meaningful text.
''' </summary>
Public Class TroisiemePeindre
    ''' <summary>
    ''' First letter of the infinitive, set by both verb-setting handlers and read by the
    ''' simple-tense buttons to decide elision.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied by the Activated handler, used to skip repeated activations.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons, and index 6 is the elided first person; the tabs pad
    ''' each pronoun so the verb column lines up.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, _
                 "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    'Bouton présent
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Endings are padded to five characters so the colouring loop can select a fixed width
        ' before each line break; with radical "pei" the lines read peins, peins, peint, peignons,
        ' peignez, peignent.
        Dim terminaison() As String = {"ns   ", "ns   ", "nt   ", "gnons", "gnez ", "gnent"}
        Dim i, x As Integer
        Dim a As String = ""
        For i = 0 To 5
            ' Only the first-person line is elided, and only for these six initial letters;
            ' "atteindre" gives "j' atteins" from pronom(6).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or _
                premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                a = a + pronom(6) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                a = a + pronom(i) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = a
        ' x starts at 1 so the first search begins at position 2; each later search starts one
        ' past the previous line feed, and InStr returning 0 ends the loop after the last line.
        x = 1
        Do While x <> 0
            x = InStr((x + 1), Conjugaison.Text, vbLf)
            If x = 0 Then Exit Do
            ' InStr is 1-based, so the line feed's 0-based index is x-1 and the five ending
            ' characters occupy x-6 to x-2; this arithmetic assumes each line ends in a single
            ' line-feed character in the box's text.
            Conjugaison.Select(x - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    'bouton imparfait
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Seven-character padding pairs with Select(x - 8, 7) below, so changing an ending's width
        ' means changing both numbers.
        Dim terminaison() As String = {"gnais  ", "gnais  ", "gnait  ", "gnions ", "gniez  ", "gnaient"}
        Dim i, x As Integer
        Dim a As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or _
                premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                a = a + pronom(6) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                a = a + pronom(i) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = a
        x = 1
        Do While x <> 0
            x = InStr((x + 1), Conjugaison.Text, vbLf)
            If x = 0 Then Exit Do
            Conjugaison.Select(x - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    'bouton futur
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Six-character endings are coloured with Select(x - 7, 6); with "pei" they give peindrai
        ' through peindront.
        Dim terminaison() As String = {"ndrai ", "ndras ", "ndra  ", "ndrons", "ndrez ", "ndront"}
        Dim i, x As Integer
        Dim a As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or _
                premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                a = a + pronom(6) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                a = a + pronom(i) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = a
        x = 1
        Do While x <> 0
            x = InStr((x + 1), Conjugaison.Text, vbLf)
            If x = 0 Then Exit Do
            Conjugaison.Select(x - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    'Bouton impératif
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has three lines and no pronouns, so there is no elision test; with "pei"
        ' it gives peins, peignons, peignez.
        Dim terminaison() As String = {"ns   ", "gnons", "gnez "}
        Dim i, x As Integer
        Dim a As String = ""
        For i = 0 To 2

            a = a + radical.Text & terminaison(i) & vbCrLf

        Next
        Conjugaison.Text = a
        x = 1
        Do While x <> 0
            x = InStr((x + 1), Conjugaison.Text, vbLf)
            If x = 0 Then Exit Do
            Conjugaison.Select(x - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    'bouton passé simple
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Seven-character endings are matched by Select(x - 8, 7) below.
        Dim terminaison() As String = {"gnis   ", "gnis   ", "gnit   ", "gnîmes ", "gnîtes ", "gnirent"}
        Dim i, x As Integer
        Dim a As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or _
                premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                a = a + pronom(6) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                a = a + pronom(i) & Chr(9) & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = a
        x = 1
        Do While x <> 0
            x = InStr((x + 1), Conjugaison.Text, vbLf)
            If x = 0 Then Exit Do
            Conjugaison.Select(x - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    'Bouton passé composé
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Every auxiliary here starts with a vowel, so the first person is always the elided "j' "
        ' and premiereL is not consulted; the endings are not coloured.
        Dim Auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim Pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
                     "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim a As String = ""
        For i = 0 To 5

            a = a + Pronoms(i) & Chr(9) & Auxiliaire(i) & participe.Text & vbCrLf

        Next
        Conjugaison.Text = a
    End Sub
    'bouton plus que parfait
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same construction as the passé composé, with the imperfect of the auxiliary, e.g. "j'
        ' avais peint".
        Dim Auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim Pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
                     "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim a As String = ""
        For i = 0 To 5

            a = a + Pronoms(i) & Chr(9) & Auxiliaire(i) & participe.Text & vbCrLf

        Next
        Conjugaison.Text = a
    End Sub
    'bouton passé antérieur
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim Auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim Pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
                     "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim i As Integer
        Dim a As String = ""
        For i = 0 To 5

            a = a + Pronoms(i) & Chr(9) & Auxiliaire(i) & participe.Text & vbCrLf

        Next
        Conjugaison.Text = a
    End Sub
    'Bouton futur antérieur
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim Auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim Pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
                     "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim i As Integer
        Dim a As String = ""
        For i = 0 To 5

            a = a + Pronoms(i) & Chr(9) & Auxiliaire(i) & participe.Text & vbCrLf

        Next
        Conjugaison.Text = a
    End Sub
    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    'Choix du verbe à conjuguer
    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString()
        ' The stem is the infinitive minus its last four characters, so "peindre" (7) gives "pei";
        ' an infinitive shorter than four characters gives a negative length and Substring throws.
        radical.Text = infinitif.Text.Substring(0, (Len(infinitif.Text) - 4))
        ' The participle is the stem plus "nt", e.g. "peint", and is used by all four
        ' compound-tense buttons.
        participe.Text = radical.Text & "nt"
        ' Stored for the elision test in the present, imparfait, futur and passé simple handlers.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
    'FORMULAIRE ACTIVE
    Private Sub TroisiemePeindre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires each time the form regains focus. The verb is reset to Aconjuguer only
        ' when it has changed since it was last applied, so a list choice is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the fields are refilled, so a later activation with the same Aconjuguer
        ' exits early and keeps a verb picked from the list.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged, so both entry points leave radical,
        ' participe and premiereL consistent with infinitif.
        radical.Text = infinitif.Text.Substring(0, (Len(infinitif.Text) - 4))
        participe.Text = radical.Text & "nt"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
