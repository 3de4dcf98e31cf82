''' <summary>
''' A form that builds French conjugation tables for the verb held in the infinitif label and writes
''' them, one person per line, into the Conjugaison box. The verb is chosen in the Verbes list or
''' taken from Aconjuguer on activation. Either way the stem (radical), the participle and the first
''' letter are derived once and kept. Each simple-tense button appends fixed-width endings to the
''' stem and then colours every ending red. The compound tenses join a form of "avoir" to the
''' participle instead, with no colouring.
''' </summary>
Public Class TroisiemeRendre
    ''' <summary>
    ''' First letter of the infinitive, set whenever a verb is loaded; the tense handlers compare it
    ''' with lowercase vowels and "é" to choose the elided "j'".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied by the Activated handler, so that a later activation with the
    ''' same value leaves the current verb alone.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Pronouns padded with tabs so the verb forms line up; index 6 is the elided first person,
    ''' used only in place of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab, "j' " & ControlChars.Tab & ControlChars.Tab}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded to three characters (the third person singular is all spaces,
        ' giving "il rend"), so one fixed offset finds each ending in the colouring loop.
        Dim terminaison() As String = {"s  ", "s  ", "   ", "ons", "ez ", "ent"}
        Dim count As Integer
        Dim texte As String
        texte = ""
        For count = 0 To 5
            ' Elision applies only to the first person and only for these lowercase letters, so
            ' "attendre" gives "j'" plus "attends" while an uppercase or "h" start keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And count = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & terminaison(count) & Chr(13) & Chr(10)
            Else
                texte = texte & pronom(count) & ControlChars.Tab & radical.Text & terminaison(count) & Chr(13) & Chr(10)
            End If
        Next
        Conjugaison.Text = texte
        ' Walks the line feeds one by one; InStr is 1-based, returns 0 when none is left, and
        ' searching from count + 1 moves past the one just found.
        count = 1
        Do Until Count = 0
            count = InStr(count + 1, Conjugaison.Text, Chr(10))
            If count = 0 Then
                Exit Do
            Else
                ' For a line feed found at 1-based position 20, Select(16, 3) covers zero-based 16
                ' to 18, the three characters just before the line feed at zero-based 19, which is
                ' where this line's padded ending sits.
                Conjugaison.Select(count - 4, 3)
                Conjugaison.SelectionColor = Color.Red
            End If
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Endings are padded to five characters, the length of "aient", so the colouring below
        ' selects five characters before each line feed.
        Dim terminaison() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim count As Integer
        Dim texte As String
        texte = ""
        For count = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" _
            Or premiereL = "é") And count = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & terminaison(count) & Chr(13) & Chr(10)
            Else
                texte = texte & pronom(count) & ControlChars.Tab & radical.Text & terminaison(count) & Chr(13) & Chr(10)
            End If
        Next
        Conjugaison.Text = texte
        count = 1
        Do Until count = 0
            count = InStr(count + 1, Conjugaison.Text, Chr(10))
            If count = 0 Then
                Exit Do
            Else
                ' Same offset rule as the present with width 5: a line feed at 1-based 30 selects
                ' zero-based 24 to 28.
                Conjugaison.Select(count - 6, 5)
                Conjugaison.SelectionColor = Color.Red
            End If
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' The future is built on the stem plus an "r" ending ("rend" and "rai" give "rendrai"),
        ' padded to four characters to match "rons" and "ront".
        Dim terminaison() As String = {"rai ", "ras ", "ra  ", "rons", "rez ", "ront"}
        Dim count As Integer
        Dim texte As String
        texte = ""
        For count = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" _
            Or premiereL = "é") And count = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & terminaison(count) & Chr(13) & Chr(10)

            Else
                texte = texte & pronom(count) & ControlChars.Tab & radical.Text & terminaison(count) & Chr(13) & Chr(10)
            End If
        Next
        Conjugaison.Text = texte
        count = 1
        Do Until Count = 0
            count = InStr(count + 1, Conjugaison.Text, Chr(10))
            If count = 0 Then
                Exit Do
            Else
                Conjugaison.Select(count - 5, 4)
                Conjugaison.SelectionColor = Color.Red
            End If
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only the tu, nous and vous forms and no pronoun, so the elision test
        ' does not apply.
        Dim terminaison() As String = {"s  ", "ons", "ez "}
        Dim count As Integer
        Dim texte As String
        texte = ""
        For count = 0 To 2
            texte = texte & radical.Text & terminaison(count) & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte

        count = 1
        Do Until Count = 0
            Count = InStr(count + 1, Conjugaison.Text, Chr(10))
            If count = 0 Then
                Exit Do
            Else
                Conjugaison.Select(count - 4, 3)
                Conjugaison.SelectionColor = Color.Red
            End If
        Loop

    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Padded to five characters like "irent"; the colouring below uses the same width.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim count As Integer
        Dim texte As String

        texte = ""
        For count = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" _
            Or premiereL = "é") And count = 0 Then
                texte = texte & pronom(6) & ControlChars.Tab & radical.Text & terminaison(count) & Chr(13) & Chr(10)
            Else
                texte = texte & pronom(count) & ControlChars.Tab & radical.Text & terminaison(count) & Chr(13) & Chr(10)
            End If
        Next
        Conjugaison.Text = texte
        count = 1
        Do Until Count = 0
            count = InStr(count + 1, Conjugaison.Text, Chr(10))
            If count = 0 Then
                Exit Do
            Else
                Conjugaison.Select(count - 6, 5)
                Conjugaison.SelectionColor = Color.Red
            End If
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim Avoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The first entry is always the elided "j'" because every "avoir" form used by the
        ' compound tenses begins with a vowel, so these tenses ignore premiereL.
        Dim pronominal() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        Dim count As Integer
        Dim texte As String
        texte = ""
        For count = 0 To 5
            ' Each line is pronoun, the conjugated "avoir" form with its trailing space, then the
            ' participle; nothing is coloured.
            texte = texte & pronominal(count) & ControlChars.Tab & Avoir(count) & participe.Text & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim Avoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronominal() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        Dim count As Integer
        Dim texte As String
        texte = ""
        For count = 0 To 5
            texte = texte & pronominal(count) & ControlChars.Tab & Avoir(count) & participe.Text & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim Avoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronominal() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        Dim count As Integer
        Dim texte As String
        texte = ""
        For count = 0 To 5
            texte = texte & pronominal(count) & ControlChars.Tab & Avoir(count) & participe.Text & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim Avoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronominal() As String = {"j' " & ControlChars.Tab & ControlChars.Tab, "tu " & ControlChars.Tab & ControlChars.Tab, "il, elle, on ", "nous " & ControlChars.Tab, "vous " & ControlChars.Tab, "ils, elles " & ControlChars.Tab}
        Dim count As Integer
        Dim texte As String
        texte = ""
        For count = 0 To 5
            texte = texte & pronominal(count) & ControlChars.Tab & Avoir(count) & participe.Text & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last two letters of the infinitive, so "rendre" gives the stem "rend" and the
        ' participle "rendu"; an item shorter than two characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "u"
        ' Stored for the elision test in the simple-tense handlers; an empty item makes this
        ' Substring throw.
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus, not only when first shown. It resets the
    ''' labels to Aconjuguer only when it has changed since it was last applied, so a verb picked in
    ''' Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeRendre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Uses the same derivation as the Verbes handler, so both paths leave radical, participe
        ' and premiereL consistent.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
