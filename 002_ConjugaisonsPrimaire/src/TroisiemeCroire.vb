''' <summary>
''' Shows conjugation tables for the verb held in Aconjuguer. Each time the form is activated, it
''' derives a stem, a past participle and a first letter into the radical and participe boxes and
''' the premiereL field. Each tense button then rebuilds Conjugaison from scratch, one line per
''' person. In the simple tenses a line is pronoun, stem and a fixed ending, and the ending is
''' colored red by locating line feeds. The compound tenses pair a form of avoir with the participle
''' and are left uncolored.
''' </summary>
Public Class TroisiemeCroire
    Dim premiereL As String
    ''' <summary>
    ''' The tabs after each pronoun pad it so the stems line up in one column. Index 6 is the elided
    ''' first person, used only in place of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        '------ ois, ois, oit, oyons, oyez, oient ------

        Dim terminaison() As String = {"ois  ", "ois  ", "oit  ", "oyons", "oyez ", "oient"}
        Dim i, p As Integer
        Dim k As String
        k = ""
        i = 0
        Do
            ' Only the first person (i = 0) switches to the elided pronoun. The test covers
            ' lowercase a, e, i, o, u and é only, so any other initial, including an uppercase
            ' vowel, keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                k = k & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else
                k = k & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop Until i > 5
        ' The finished string replaces whatever tense was shown before.
        Conjugaison.Text = k
        '-----Colorier----
        p = 1
        While p <> 0
            ' InStr is 1-based, so p is the position of the next line feed. Searching from p + 1
            ' skips the one just found, and a result of 0 means no lines remain.
            p = InStr(p + 1, Conjugaison.Text, vbLf)
            If p = 0 Then Exit While
            ' Every present ending is padded to five characters, so one offset fits each line.
            ' With a single line-feed character ending the line, the 0-based range p-6 to p-2 is
            ' the ending. For example, in "crois  " that range is "ois  ". Changing an ending's
            ' padding requires changing both numbers.
            Conjugaison.Select(p - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
        '-----Colorier----
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        '------ oyais, oyais, oyait, oyions, oyiez, oyaient ------

        Dim terminaison() As String = {"oyais  ", "oyais  ", "oyait  ", "oyions ", "oyiez  ", "oyaient"}
        Dim i, p As Integer
        Dim k As String
        k = ""
        i = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                k = k & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                k = k & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = k
        '-----Colorier----
        p = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf)
            If p = 0 Then Exit While
            ' Imperfect endings are padded to seven characters, so the selection starts eight
            ' before the line feed and covers seven, for example "oyions " in "croyions ".
            Conjugaison.Select(p - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
        '-----Colorier----
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        '------ oirai, oiras, oira, oirons, oirez, oiront ------

        Dim terminaison() As String = {"oirai ", "oiras ", "oira  ", "oirons", "oirez ", "oiront"}
        Dim i, p As Integer
        Dim k As String
        k = ""
        i = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                k = k & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                k = k & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = k
        '-----Colorier----
        p = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf)
            If p = 0 Then Exit While
            ' Future endings are padded to six characters, hence the offset 7 and length 6, for
            ' example "oirons" in "croirons".
            Conjugaison.Select(p - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
        '-----Colorier----
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        '------ ois, oyons, oyez ------

        Dim terminaison() As String = {"ois  ", "oyons", "oyez "}
        Dim i, p As Integer
        Dim k As String
        k = ""
        i = 0
        Do
            ' The imperative has no pronouns and only three persons (tu, nous, vous), so the loop
            ' stops after index 2. The five-character coloring below still applies because the
            ' endings keep the same padding.
            k = k & radical.Text & terminaison(i) & vbCrLf
            i = i + 1
        Loop Until i > 2
        Conjugaison.Text = k
        '-----Colorier----
        p = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf)
            If p = 0 Then Exit While
            Conjugaison.Select(p - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
        '-----Colorier----
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        '------ ûmes, ûtes, urent ------

        Dim terminaison() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim i, p As Integer
        Dim k As String
        k = ""
        i = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                k = k & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                k = k & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = k
        '-----Colorier----
        p = 1
        While p <> 0
            p = InStr(p + 1, Conjugaison.Text, vbLf)
            If p = 0 Then Exit While
            Conjugaison.Select(p - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
        '-----Colorier----
    End Sub
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        '------Avoir+Participe Passé------
        Dim avoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Compound tenses always use "j'" rather than testing premiereL, since every avoir form
        ' here starts with a vowel.
        Dim pronom_compose() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim k As String
        k = ""
        i = 0
        Do
            ' Each line is pronoun, auxiliary and participle. For example, with participe "cru"
            ' the first line reads "j'", then tabs, then "ai cru".
            k = k & pronom_compose(i) & vbTab & avoir(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = k

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        '------Avoir conjugé à l'imparfait + Participe Passé------
        Dim avoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom_compose() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim k As String
        k = ""
        i = 0
        Do
            k = k & pronom_compose(i) & vbTab & avoir(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = k
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        '------Avoir conjugé au Passe Simple + Participe Passé------
        Dim avoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom_compose() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim k As String
        k = ""
        i = 0
        Do
            k = k & pronom_compose(i) & vbTab & avoir(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = k
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        '------Avoir conjugé au Futur Simple + Participe Passé------
        Dim avoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom_compose() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim k As String
        k = ""
        i = 0
        Do
            k = k & pronom_compose(i) & vbTab & avoir(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = k
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub TroisiemeCroire_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form comes to the front, so the stem and participle are
        ' recomputed from the current Aconjuguer every time.
        infinitif.Text = Aconjuguer
        ' The stem is the infinitive minus its last four characters, so "croire" gives "cr". An
        ' infinitive shorter than four characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' The participle is the stem plus "u", giving "cru". The compound-tense buttons read it
        ' back from this box.
        participe.Text = radical.Text & "u"
        ' Only the first character is kept. The tense buttons compare it with the vowels to decide
        ' on elision.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
