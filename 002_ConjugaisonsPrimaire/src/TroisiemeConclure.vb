''' <summary>
''' Shows a verb's conjugation in the French tenses, built from three fields derived from the
''' infinitive: a stem (`radical`), a past participle (`participe`) and the first letter
''' (`premiereL`). Those fields are filled either when a verb is picked from the `Verbes` list or
''' when the window is activated with a new `Aconjuguer` value. Each simple-tense handler appends
''' padded endings to the stem and then colours the endings red. Each compound-tense handler puts a
''' form of the auxiliary before the participle and applies no colouring.
''' </summary>
Public Class TroisiemeConclure
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 follow the person order of every ending array. Index 6 holds the elided "j'
    ''' ", which replaces index 0 when the verb starts with a vowel. The tabs line up the verb
    ''' column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(sender As System.Object, e As System.EventArgs) Handles present.Click
        Dim l As Integer
        Dim texte As String
        ' Each ending is padded to 4 characters so that the fixed-width selection below covers
        ' exactly one ending per line.
        Dim terminaison() As String = {"us  ", "us  ", "ut  ", "uons", "uez ", "uent"}
        texte = ""
        For l = 0 To 5
            ' Elision applies only to the first person singular. For example, "exclure" gives
            ' `premiereL` = "e", so its first line starts with "j' " rather than "je ".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And l = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(l) & vbNewLine
            Else
                texte = texte & pronom(l) & vbTab & radical.Text & terminaison(l) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte
        ' InStr is 1-based, so l is the position of a line feed. Select takes a 0-based start, so
        ' Select(l - 5, 4) picks the 4 characters just before that feed, which is the padded
        ' ending. The loop ends when no further line feed is found.
        l = 1
        While l <> 0
            l = InStr(l + 1, Conjugaison.Text, vbLf)
            If l = 0 Then Exit While
            ' For "conclure" the first line ends with "concl" followed by "us  ", and this
            ' selection turns those 4 ending characters red.
            Conjugaison.Select(l - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(sender As System.Object, e As System.EventArgs) Handles imparfait.Click
        Dim l As Integer
        Dim texte As String
        ' These endings are padded to 6 characters, which matches the Select(l - 7, 6) call below.
        Dim terminaison() As String = {"uais  ", "uais  ", "uait  ", "uions ", "uiez  ", "uaient"}
        texte = ""
        For l = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And l = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(l) & vbNewLine
            Else
                texte = texte & pronom(l) & vbTab & radical.Text & terminaison(l) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte
        l = 1
        While l <> 0
            l = InStr(l + 1, Conjugaison.Text, vbLf)
            If l = 0 Then Exit While
            Conjugaison.Select(l - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(sender As System.Object, e As System.EventArgs) Handles futur.Click
        Dim l As Integer
        Dim texte As String
        ' These endings are padded to 5 characters, which matches the Select(l - 6, 5) call below.
        Dim terminaison() As String = {"urai ", "uras ", "ura  ", "urons", "urez ", "uront"}
        texte = ""
        For l = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And l = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(l) & vbNewLine
            Else
                texte = texte & pronom(l) & vbTab & radical.Text & terminaison(l) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte
        l = 1
        While l <> 0
            l = InStr(l + 1, Conjugaison.Text, vbLf)
            If l = 0 Then Exit While
            Conjugaison.Select(l - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(sender As System.Object, e As System.EventArgs) Handles imperatif.Click
        Dim l As Integer
        Dim texte As String
        ' The imperative has only three persons (tu, nous, vous) and no pronouns, so each line is
        ' just the stem plus the ending.
        Dim terminaison() As String = {"us  ", "uons", "uez "}
        texte = ""
        For l = 0 To 2
            texte = texte & radical.Text & terminaison(l) & vbNewLine
        Next
        Conjugaison.Text = texte
        l = 1
        While l <> 0
            l = InStr(l + 1, Conjugaison.Text, vbLf)
            If l = 0 Then Exit While
            Conjugaison.Select(l - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(sender As System.Object, e As System.EventArgs) Handles PasseSimple.Click
        Dim l As Integer
        Dim texte As String
        ' These endings are padded to 5 characters, which matches the Select(l - 6, 5) call below.
        Dim terminaison() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        texte = ""
        For l = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And l = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(l) & vbNewLine
            Else
                texte = texte & pronom(l) & vbTab & radical.Text & terminaison(l) & vbNewLine
            End If
        Next
        Conjugaison.Text = texte
        l = 1
        While l <> 0
            l = InStr(l + 1, Conjugaison.Text, vbLf)
            If l = 0 Then Exit While
            Conjugaison.Select(l - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(sender As System.Object, e As System.EventArgs) Handles PasseCompose.Click
        ' The auxiliary "avoir" is placed before `participe.Text`. Because every auxiliary form
        ' begins with a vowel, this local pronoun array always uses "j' ".
        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim l As Integer
        Dim texte As String
        texte = ""
        For l = 0 To 5
            texte = texte & pronom(l) & vbTab & terminaison(l) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = texte
    End Sub


    Private Sub PlusParfait_Click(sender As System.Object, e As System.EventArgs) Handles PlusParfait.Click
        ' This is the same layout as the passé composé, with the imperfect of the auxiliary. No
        ' text is coloured in the compound tenses.
        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim l As Integer
        Dim texte As String
        texte = ""
        For l = 0 To 5
            texte = texte & pronom(l) & vbTab & terminaison(l) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles PasseAnterieur.Click
        ' This is the passé antérieur: the passé simple of the auxiliary followed by the
        ' participle.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim l As Integer
        Dim texte As String
        texte = ""
        For l = 0 To 5
            texte = texte & pronom(l) & vbTab & terminaison(l) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(sender As System.Object, e As System.EventArgs) Handles FuturAnterieur.Click
        ' This is the futur antérieur: the future of the auxiliary followed by the participle.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim l As Integer
        Dim texte As String
        texte = ""
        For l = 0 To 5
            texte = texte & pronom(l) & vbTab & terminaison(l) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(sender As System.Object, e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' The last three letters of the infinitive are dropped to get the stem, so "conclure"
        ' gives "concl", the participle becomes "conclu" and `premiereL` becomes "c". An item
        ' shorter than 3 characters would make Substring throw.
        infinitif.Text = Verbes.SelectedItem.ToString
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeConclure_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Comparing with the last value loaded means that reactivating the window does not
        ' overwrite a verb the user has since picked from the list. The fields are rebuilt only
        ' when `Aconjuguer` has changed.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' The stem, participle and first letter are derived the same way as in
        ' `Verbes_SelectedIndexChanged`.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
