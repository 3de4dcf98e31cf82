''' <summary>
''' Builds conjugation tables for verbs of the -indre pattern in the Conjugaison box, with one
''' handler per tense button. Both Verbes_SelectedIndexChanged and the Activated handler fill
''' infinitif, radical and participe and store the first letter in premiereL. Every tense handler
''' reads these values, so a verb must be set before a tense is clicked. Simple tenses write a
''' pronoun, the radical and a fixed-width ending on each line, then colour each ending red by
''' finding the line breaks. Compound tenses write a pronoun, a form of avoir and the participle,
''' with no colouring.
''' </summary>
Public Class TroisiemeCraindre
    ''' <summary>
    ''' First letter of the infinitive, set together with radical; the simple tenses test it to
    ''' choose the elided first-person pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of Aconjuguer copied into the labels, so that reactivating the form does not
    ''' overwrite a verb chosen in Verbes.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 follow the six persons, and index 6 is the elided form used in place of index
    ''' 0 before a vowel; the tabs pad each pronoun so the verb forms line up in one column.
    ''' </summary>
    Dim pronom() As String = New String(6) {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}


    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        'la conjugaison du verbe	: 
        'on conjugue d'abord les pronoms personnels

        Dim a As Integer
        ' Each ending is padded with spaces to five characters so the highlighting below can
        ' select a fixed width; with radical "crai" from "craindre", index 0 gives "crains" and
        ' index 3 gives "craignons".
        Dim terminaison() = New String(5) {"ns   ", "ns   ", "nt   ", "gnons", "gnez ", "gnent"}
        Dim texte = ""

        a = 0

        While a <= 5

            ' The comparison is case-sensitive and covers only these six lowercase letters, and
            ' only the first person singular is elided.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then

                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(a) & vbCrLf

            Else
                texte = texte & pronom(a) & vbTab & radical.Text & terminaison(a) & vbCrLf

            End If

            a += 1


        End While

        Conjugaison.Text = texte

        ' Starting at 1 makes the first search begin at position 2; each later search begins just
        ' after the previous line feed, and InStr returning 0 ends the loop.
        a = 1
        While a <> 0

            a = InStr(a + 1, Conjugaison.Text, vbLf)

            If a = 0 Then

                Exit While


            End If

            ' InStr is 1-based and Select is 0-based, so a start of a - 6 with length 5 takes the
            ' five characters just before the line feed, which is the padded ending when each line
            ' ends in a single line feed; a line feed at position 17 selects 0-based 11 to 15.
            Conjugaison.Select(a - 6, 5)
            Conjugaison.SelectionColor = Color.Red


        End While

    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click

        'la conjugaison du verbe	: 
        'on conjugue d'abord les pronoms personnels

        Dim a As Integer
        ' Endings are padded to seven characters, the length of "gnaient", to match the Select(a -
        ' 8, 7) below.
        Dim terminaison() = New String(5) {"gnais  ", "gnais  ", "gnait  ", "gnions ", "gniez  ", "gnaient"}
        Dim texte = ""
        a = 0

        While a <= 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then

                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(a) & vbCrLf

            Else
                texte = texte & pronom(a) & vbTab & radical.Text & terminaison(a) & vbCrLf

            End If

            a += 1


        End While
        Conjugaison.Text = texte
        a = 1
        While a <> 0

            a = InStr(a + 1, Conjugaison.Text, vbLf)

            If a = 0 Then

                Exit While


            End If

            ' Same offset rule as the present, widened to seven-character endings.
            Conjugaison.Select(a - 8, 7)
            Conjugaison.SelectionColor = Color.Red


        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        'la conjugaison du verbe	: 
        'on conjugue d'abord les pronoms personnels

        Dim a As Integer
        ' Six-character endings; "crai" plus "ndrai" gives "craindrai", and the highlight below
        ' uses a - 7 with length 6.
        Dim terminaison() = New String(5) {"ndrai ", "ndras ", "ndra  ", "ndrons", "ndrez ", "ndront"}
        Dim texte = ""
        a = 0

        While a <= 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then

                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(a) & vbCrLf

            Else
                texte = texte & pronom(a) & vbTab & radical.Text & terminaison(a) & vbCrLf

            End If

            a += 1


        End While
        Conjugaison.Text = texte
        a = 1
        While a <> 0

            a = InStr(a + 1, Conjugaison.Text, vbLf)

            If a = 0 Then

                Exit While


            End If

            Conjugaison.Select(a - 7, 6)
            Conjugaison.SelectionColor = Color.Red


        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click

        'la conjugaison du verbe	: 
        'on conjugue d'abord les pronoms personnels

        Dim a As Integer
        ' The imperative has only the tu, nous and vous forms and no pronouns, so the loop runs
        ' three times and skips the elision test.
        Dim terminaison() = New String(2) {"ns   ", "gnons", "gnez "}
        Dim texte As String = ""
        a = 0

        While a <= 2

            texte = texte & radical.Text & terminaison(a) & vbCrLf
            a += 1

        End While
        Conjugaison.Text = texte
        a = 1
        While a <> 0

            a = InStr(a + 1, Conjugaison.Text, vbLf)

            If a = 0 Then

                Exit While


            End If

            Conjugaison.Select(a - 6, 5)
            Conjugaison.SelectionColor = Color.Red


        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        'la conjugaison du verbe	: 
        'on conjugue d'abord les pronoms personnels

        Dim a As Integer
        ' Seven-character endings like the imparfait, so the same a - 8, 7 selection applies.
        Dim terminaison() = New String(5) {"gnis   ", "gnis   ", "gnit   ", "gnîmes ", "gnîtes ", "gnirent"}
        Dim texte As String = ""
        a = 0
        While a <= 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And a = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(a) & vbCrLf
            Else
                texte = texte & pronom(a) & vbTab & radical.Text & terminaison(a) & vbCrLf
            End If
            a += 1


        End While
        Conjugaison.Text = texte
        a = 1
        While a <> 0

            a = InStr(a + 1, Conjugaison.Text, vbLf)

            If a = 0 Then

                Exit While


            End If

            Conjugaison.Select(a - 8, 7)
            Conjugaison.SelectionColor = Color.Red

        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' le pronom personnel
        Dim auxiliaire() = New String(5) {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the class field and starts with "j'" directly, because every
        ' avoir form used here begins with a vowel, so no premiereL test is needed.
        Dim pronom() = New String(5) {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        'La terminaison	: crai nt
        'verbe auxiliaire : avoir
        Dim a As Integer
        Dim texte = ""
        a = 0
        While a <= 5

            ' Each line is the pronoun, the avoir form and participe.Text, for example "j' ai
            ' craint"; no highlighting is applied in the compound tenses.
            texte = texte & pronom(a) & vbTab & auxiliaire(a) & participe.Text & vbCrLf
            a += 1

        End While
        Conjugaison.Text = texte
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click

        ' le pronom personnel
        Dim auxiliaire() = New String(5) {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        ' Same layout as the passé composé, using the imperfect of avoir, which also starts with a
        ' vowel in the first person.
        Dim pronom() = New String(5) {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        'verbe auxiliaire : avoir
        Dim a As Integer
        Dim texte = ""
        a = 0
        While a <= 5

            texte = texte & pronom(a) & vbTab & auxiliaire(a) & participe.Text & vbCrLf
            a += 1

        End While
        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click

        ' le pronom personnel
        Dim auxiliaire() = New String(5) {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        ' The past historic of avoir starts with "eus", so the elided "j'" still fits.
        Dim pronom() = New String(5) {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        'verbe auxiliaire : avoir
        Dim a As Integer
        Dim texte = ""
        a = 0
        While a <= 5

            texte = texte & pronom(a) & vbTab & auxiliaire(a) & participe.Text & vbCrLf
            a += 1

        End While
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' le pronom personnel
        Dim auxiliaire() = New String(5) {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        ' The future of avoir starts with "aurai", so the elided "j'" still fits.
        Dim pronom() = New String(5) {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        'verbe auxiliaire : avoir
        Dim a As Integer
        Dim texte = ""
        a = 0
        While a <= 5

            texte = texte & pronom(a) & vbTab & auxiliaire(a) & participe.Text & vbCrLf
            a += 1

        End While
        Conjugaison.Text = texte
    End Sub


    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub


    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Dropping the last four characters keeps the stem before -ndre, so "craindre" gives
        ' "crai"; an item shorter than four characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, (Len(infinitif.Text) - 4))
        ' The participle is the stem plus "nt", so "crai" gives "craint".
        participe.Text = radical.Text & "nt"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    Private Sub TroisiemeCraindre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation. It resets the labels to Aconjuguer only when it has changed
        ' since it was last applied, so a verb picked in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer 'infinitif
        ' Same derivation of stem, participle and first letter as the Verbes handler, so both
        ' entry points leave the form in the same state for the tense buttons.
        radical.Text = infinitif.Text.Substring(0, (Len(infinitif.Text) - 4))
        participe.Text = radical.Text & "nt"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub
End Class
