''' <summary>
''' Conjugates French verbs that follow the -enir pattern and shows the forms in a rich text box.
''' Picking a verb in Verbes, or activating the form with a new Aconjuguer value, fills infinitif,
''' radical and participe and sets the shared premiereL and derniereL fields. The tense buttons then
''' read those controls and fields, so a verb must be chosen before a tense is clicked. Simple
''' tenses join a padded ending to the radical and colour each ending red. Compound tenses pair an
''' auxiliary with the participle, and a trailing "*" on the verb picks avoir; otherwise être is
''' used, with agreement.
''' </summary>
Public Class TroisiemeVenir

    ''' <summary>
    ''' First character of the infinitive. A vowel or "é" here makes the first-person row of the
    ''' simple tenses use the elided pronoun "j'".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last character of the selected verb. "*" means the compound tenses use avoir; any other
    ''' character means être with gender and number agreement.
    ''' </summary>
    Dim derniereL As String
    ''' <summary>
    ''' Subject pronouns padded with tabs so the verb forms line up in one column. Index 6 holds the
    ''' elided "j'", which replaces index 0 before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    ''' <summary>
    ''' Value of Aconjuguer last applied by the activation handler.
    ''' </summary>
    Dim dernierAconjuguer As String

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Endings are space-padded to 7 characters so the highlight loop below can select a fixed
        ' width. For "venir" the radical "v" gives "viens", "venons" and "viennent".
        Dim t() As String = {"iens   ", "iens   ", "ient   ", "enons  ", "enez   ", "iennent"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            ' Only row 0 takes the elided pronoun; the other rows keep their own pronoun whatever
            ' the first letter is.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                phrase += pronom(6) & vbTab & radical.Text & t(i) & vbNewLine
            Else
                phrase += pronom(i) & vbTab & radical.Text & t(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = phrase
        ' InStr is 1-based while Select is 0-based, so with j on a line feed, j - 8 starts the 7
        ' characters just before it, where the padded ending sits. Starting j at 1 makes the first
        ' search begin at position 2. The loop ends when InStr returns 0 after the last line.
        Dim j As Integer = 1
        Do
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Same layout as the present: 7-character endings, elision on the first row and a
        ' 7-character highlight.
        Dim t() As String = {"enais  ", "enais  ", "enait  ", "enions ", "eniez  ", "enaient"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                phrase += pronom(6) & vbTab & radical.Text & t(i) & vbNewLine
            Else
                phrase += pronom(i) & vbTab & radical.Text & t(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = phrase
        Dim j As Integer = 1
        Do
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Future endings are padded to 8 characters, one wider than the present, so the highlight
        ' below steps back 9 and selects 8.
        Dim t() As String = {"iendrai ", "iendras ", "iendra  ", "iendrons", "iendrez ", "iendront"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                phrase += pronom(6) & vbTab & radical.Text & t(i) & vbNewLine
            Else
                phrase += pronom(i) & vbTab & radical.Text & t(i) & vbNewLine
            End If
        Next

        Conjugaison.Text = phrase
        Dim j As Integer = 1
        Do
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only three persons and no pronouns, so each line is just the radical
        ' plus a 5-character ending, and no elision check is needed.
        Dim pp() As String = {"iens ", "enons", "enez "}
        Dim phrase As String = ""
        For i As Integer = 0 To 2
            phrase += radical.Text & pp(i) & vbNewLine
        Next
        Conjugaison.Text = phrase
        Dim j As Integer = 1
        Do
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            ' Selects the 5-character padded ending before each line feed.
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Passé simple endings are 6 characters wide, including the circumflex forms, which
        ' matches the 6-character highlight below.
        Dim pp() As String = {"ins   ", "ins   ", "int   ", "înmes ", "întes ", "inrent"}
        Dim phrase As String = ""
        For i As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                phrase += pronom(6) & vbTab & radical.Text & pp(i) & vbNewLine
            Else
                phrase += pronom(i) & vbTab & radical.Text & pp(i) & vbNewLine
            End If
        Next

        Conjugaison.Text = phrase
        Dim j As Integer = 1
        Do
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Compound tenses use neither the radical nor the colouring; each line is built from an
    ''' auxiliary form and participe.Text.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' The être forms have 8 entries because the third persons are split by gender: il/on,
        ' elle, ils and elles each get a row with its own agreement.
        Dim pp() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim pronomInversion() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim t() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronomNormal() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim phrase As String = ""
        ' With "*" the six-person avoir table is used and the participle never agrees. For
        ' example, "prévenir*" gives "j' ai prévenu".
        If derniereL = "*" Then
            For i As Integer = 0 To 5
                phrase += pronomNormal(i) & vbTab & t(i) & participe.Text & vbNewLine
            Next
        Else
            For i As Integer = 0 To 2
                phrase += pronomInversion(i) & vbTab & pp(i) & participe.Text & vbNewLine
            Next
            ' Row 3 (elle) adds "e", rows 4 to 6 (nous, vous, ils) add "s" and row 7 (elles) adds
            ' "es". So "venir" gives "elle est venue", "nous sommes venus" and "elles sont
            ' venues".
            phrase += pronomInversion(3) & vbTab & pp(3) & participe.Text & "e" & vbNewLine
            For i As Integer = 4 To 6
                phrase += pronomInversion(i) & vbTab & pp(i) & participe.Text & "s" & vbNewLine
            Next
            phrase += pronomInversion(7) & vbTab & pp(7) & participe.Text & "es" & vbNewLine
        End If
        Conjugaison.Text = phrase
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim pp() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        ' The first être pronoun here is "j'" because "étais" starts with a vowel. The avoir table
        ' always starts with "j'", since each avoir form used in these tenses begins with a vowel.
        Dim pronomInversion() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim t() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomNormal() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim phrase As String = ""
        If derniereL = "*" Then
            For i As Integer = 0 To 5
                phrase += pronomNormal(i) & vbTab & t(i) & participe.Text & vbNewLine
            Next
        Else
            For i As Integer = 0 To 2
                phrase += pronomInversion(i) & vbTab & pp(i) & participe.Text & vbNewLine
            Next
            phrase += pronomInversion(3) & vbTab & pp(3) & participe.Text & "e" & vbNewLine
            For i As Integer = 4 To 6
                phrase += pronomInversion(i) & vbTab & pp(i) & participe.Text & "s" & vbNewLine
            Next
            phrase += pronomInversion(7) & vbTab & pp(7) & participe.Text & "es" & vbNewLine
        End If
        Conjugaison.Text = phrase
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Same structure as the passé composé, with the auxiliaries in the passé simple.
        Dim pp() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        Dim pronomInversion() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim t() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomNormal() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim phrase As String = ""
        If derniereL = "*" Then
            For i As Integer = 0 To 5
                phrase += pronomNormal(i) & vbTab & t(i) & participe.Text & vbNewLine
            Next
        Else
            For i As Integer = 0 To 2
                phrase += pronomInversion(i) & vbTab & pp(i) & participe.Text & vbNewLine
            Next
            phrase += pronomInversion(3) & vbTab & pp(3) & participe.Text & "e" & vbNewLine
            For i As Integer = 4 To 6
                phrase += pronomInversion(i) & vbTab & pp(i) & participe.Text & "s" & vbNewLine
            Next
            phrase += pronomInversion(7) & vbTab & pp(7) & participe.Text & "es" & vbNewLine
        End If
        Conjugaison.Text = phrase
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Same structure again, with the auxiliaries in the future.
        Dim pp() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pronomInversion() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim t() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomNormal() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim phrase As String = ""
        If derniereL = "*" Then
            For i As Integer = 0 To 5
                phrase += pronomNormal(i) & vbTab & t(i) & participe.Text & vbNewLine
            Next
        Else
            For i As Integer = 0 To 2
                phrase += pronomInversion(i) & vbTab & pp(i) & participe.Text & vbNewLine
            Next
            phrase += pronomInversion(3) & vbTab & pp(3) & participe.Text & "e" & vbNewLine
            For i As Integer = 4 To 6
                phrase += pronomInversion(i) & vbTab & pp(i) & participe.Text & "s" & vbNewLine
            Next
            phrase += pronomInversion(7) & vbTab & pp(7) & participe.Text & "es" & vbNewLine
        End If
        Conjugaison.Text = phrase
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' The item text is the verb, optionally followed by "*". The star is only a marker and is
        ' stripped before the verb reaches infinitif.
        Dim verbeChoisi As String = Verbes.SelectedItem.ToString
        derniereL = verbeChoisi.Substring(Len(verbeChoisi) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = verbeChoisi.Substring(0, Len(Verbes.SelectedItem) - 1)
        Else
            infinitif.Text = verbeChoisi
        End If
        ' The radical is the infinitive minus its last four letters, so the infinitive needs at
        ' least four characters or Substring throws. "prévenir*" gives infinitif "prévenir",
        ' radical "prév" and participe "prévenu".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "enu"
        ' Taken from the infinitive after the star is removed, so it is the verb's real first
        ' letter.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This repeats the derivation above for Aconjuguer. Activated fires each time the form becomes
    ''' active, so the derivation only runs when Aconjuguer has changed since it was last applied.
    ''' </summary>
    Private Sub TroisiemeVenir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' VB string comparison treats Nothing and an empty string as equal. While both values are
        ' unset or empty, the handler returns before Substring is reached on an empty value.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Stored before the derivation, so the same value is not applied again on later
        ' activations.
        dernierAconjuguer = Aconjuguer
        Dim verbeChoisi As String = Aconjuguer
        derniereL = verbeChoisi.Substring(Len(verbeChoisi) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = verbeChoisi.Substring(0, Aconjuguer.Length - 1)
        Else
            infinitif.Text = verbeChoisi
        End If
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "enu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
