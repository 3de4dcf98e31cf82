''' <summary>
''' Builds conjugation tables for verbs whose infinitive ends in a fixed five-character ending, here
''' the "croître" pattern, and shows them in the Conjugaison box. Choosing a verb in the Verbes
''' list, or activating the form with a new Aconjuguer value, fills infinitif, radical and participe
''' and sets premiereL. Each tense button reads that shared state. Simple tenses join pronoun,
''' radical and ending, then colour each ending red. Compound tenses join pronoun, an auxiliary form
''' and the participle, with no colouring. A verb must be chosen before any tense button is clicked,
''' or the radical and participle are empty.
''' </summary>
Public Class TroisiemeCroitre

    ''' <summary>
    ''' First character of the infinitive; it selects the elided first-person pronoun for verbs
    ''' starting with a vowel or é.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value copied into the labels, so the Activated handler can tell whether it
    ''' has changed.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0–5 are the six persons in order. Index 6 is the elided form, used only for the
    ''' first row. Tabs pad the shorter pronouns so the columns line up.
    ''' </summary>
    Dim pronom() As String = New String() {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim Res As String
        Dim term() As String
        ' Each ending is padded with spaces to seven characters, so the colouring loop below can
        ' select a fixed width from the end of every line.
        term = New String() {"oîs    ", "oîs    ", "oît    ", "oissons", "oissez ", "oissent"}

        Res = ""

        For t As Integer = 0 To 5
            ' Only row 0 can switch to "j' ". For "croître" the radical "cr" gives "je croîs". A
            ' verb starting with a vowel takes pronom(6) instead.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And t = 0 Then
                Res = Res & pronom(6) & vbTab & radical.Text & term(t) & vbCrLf
            Else
                Res = Res & pronom(t) & vbTab & radical.Text & term(t) & vbCrLf
            End If
        Next
        Conjugaison.Text = Res

        ' InStr is 1-based and Select is 0-based. If a line feed is found at position 20,
        ' Select(12, 7) colours 0-based characters 12–18, the seven just before it. Each search
        ' starts one past the previous hit, and the loop ends when InStr returns 0.
        Dim index As Integer = 1
        Do While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then Exit Do
            ' This width must match the padded ending length in term; changing an ending without
            ' keeping its padding shifts the red span into the radical or past the line.
            Conjugaison.Select(index - 8, 7)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim Res As String
        Dim term() As String

        ' Imparfait endings are padded to nine characters, which matches the Select(index - 10, 9)
        ' call below.
        term = New String() {"oissais  ", "oissais  ", "oissait  ", "oissions ", "oissiez  ", "oissaient"}
        Res = ""
        For t As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And t = 0 Then
                Res = Res & pronom(6) & vbTab & radical.Text & term(t) & vbCrLf
            Else
                Res = Res & pronom(t) & vbTab & radical.Text & term(t) & vbCrLf
            End If
        Next
        Conjugaison.Text = Res

        Dim index As Integer = 1
        Do While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then Exit Do
            Conjugaison.Select(index - 10, 9)
            Conjugaison.SelectionColor = Color.Red

        Loop

    End Sub
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim Res As String
        Dim term() As String

        ' Future endings are padded to seven characters, the same width as the present.
        term = New String() {"oîtrai ", "oîtras ", "oîtra  ", "oîtrons", "oîtrez ", "oîtront"}
        Res = ""
        For t As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And t = 0 Then
                Res = Res & pronom(6) & vbTab & radical.Text & term(t) & vbCrLf
            Else
                Res = Res & pronom(t) & vbTab & radical.Text & term(t) & vbCrLf
            End If
        Next
        Conjugaison.Text = Res

        Dim index As Integer = 1
        Do While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then Exit Do
            Conjugaison.Select(index - 8, 7)
            Conjugaison.SelectionColor = Color.Red

        Loop

    End Sub
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim Res As String
        Dim term() As String

        ' The imperative has only three forms (tu, nous, vous) and no pronouns, so lines hold just
        ' radical and ending, and the present's colouring offsets still apply.
        term = New String() {"oîs    ", "oissons", "oissez "}
        Res = ""
        For t As Integer = 0 To 2

            Res = Res & radical.Text & term(t) & vbCrLf

        Next
        Conjugaison.Text = Res

        Dim index As Integer = 1
        Do While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then Exit Do
            Conjugaison.Select(index - 8, 7)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim Res As String
        Dim term() As String

        ' Passé simple endings are five characters wide, which matches Select(index - 6, 5); for
        ' "croître" row 0 reads "je crûs".
        term = New String() {"ûs   ", "ûs   ", "ût   ", "ûmes ", "ûtes ", "ûrent"}
        Res = ""
        For t As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And t = 0 Then
                Res = Res & pronom(6) & vbTab & radical.Text & term(t) & vbCrLf
            Else
                Res = Res & pronom(t) & vbTab & radical.Text & term(t) & vbCrLf
            End If

        Next
        Conjugaison.Text = Res

        Dim index As Integer = 1
        Do While index <> 0
            index = InStr(index + 1, Conjugaison.Text, vbLf)
            If index = 0 Then Exit Do
            Conjugaison.Select(index - 6, 5)
            Conjugaison.SelectionColor = Color.Red

        Loop

    End Sub
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim Res As String
        ' This local pronom hides the field. Its first entry is always "j' ", because every
        ' auxiliary here starts with a vowel.
        Dim term(), pronom() As String

        ' Present forms of avoir, placed before the participle; the result is the passé composé,
        ' e.g. "j' ai crû".
        term = New String() {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        pronom = New String() {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Res = ""
        For t As Integer = 0 To 5
            Res = Res & pronom(t) & vbTab & term(t) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = Res


    End Sub
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim Res As String
        Dim term(), pronom() As String

        ' Imperfect of avoir, giving the plus-que-parfait.
        term = New String() {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}

        pronom = New String() {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Res = ""
        For t As Integer = 0 To 5
            Res = Res & pronom(t) & vbTab & term(t) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = Res
    End Sub
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim Res As String
        Dim term(), pronom() As String

        ' Passé simple of avoir, giving the passé antérieur.
        term = New String() {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        pronom = New String() {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Res = ""
        For t As Integer = 0 To 5
            Res = Res & pronom(t) & vbTab & term(t) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = Res


    End Sub
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim Res As String
        Dim term(), pronom() As String

        ' Future of avoir, giving the futur antérieur.
        term = New String() {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}

        pronom = New String() {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Res = ""
        For t As Integer = 0 To 5
            Res = Res & pronom(t) & vbTab & term(t) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = Res


    End Sub

    Private Sub radical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Throws if the list has no selected item, since SelectedItem is then Nothing.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last five characters: "croître" (7) leaves "cr". An infinitive shorter than
        ' five characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, (Len(infinitif.Text) - 5))
        ' The participle is the radical plus "û", so "cr" gives "crû"; the compound tenses read it
        ' from participe.Text.
        participe.Text = radical.Text & "û"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeCroitre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This runs on every activation. Coming back to the window resets the labels from Aconjuguer
        ' only when it has changed since it was last applied, so a verb picked in the list is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the labels are filled, so later activations with the same value leave a
        ' verb picked from the list in place.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer

        ' Same five-character rule as the list handler; both must stay in step so that both paths
        ' give the same state.
        radical.Text = infinitif.Text.Substring(0, (Len(infinitif.Text) - 5))

        participe.Text = radical.Text & "û"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
