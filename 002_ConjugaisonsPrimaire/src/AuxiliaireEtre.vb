''' <summary>
''' Displays conjugation tables of the verb être in the Conjugaison control, with one button handler
''' per tense, and each handler rebuilds the whole text from scratch. The simple tenses (present,
''' imperfect, future, passé simple and imperative) build one line per form from a pronoun column
''' and a fixed-width verb form. They then scan the finished text for line feeds and colour the form
''' in front of each one red. The compound tenses join the pronoun, a form of avoir and whatever is
''' typed in participe, and colour nothing. The handlers share no state except the Conjugaison and
''' participe controls, so they can run in any order.
''' </summary>
Public Class AuxiliaireEtre

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim position As Integer
        Dim pres(5) As String, pronom(5) As String, texte As String
        Dim i As Integer

        ' Each form is padded with spaces to exactly 6 characters because the colouring loop below
        ' selects a fixed 6 characters before each line feed. A shorter string would pull tab or
        ' pronoun characters into the red selection.
        pres(0) = "suis  "
        pres(1) = "es    "
        pres(2) = "est   "
        pres(3) = "sommes"
        pres(4) = "êtes  "
        pres(5) = "sont  "

        ' Short pronouns get extra tabs so that, with the tab added in the loop, every verb form
        ' starts at the same tab stop as the one after "il, elle, on ".
        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab


        texte = ""
        For i = 0 To 5
            ' Each line is pronoun, tab, form and CRLF, and the last line also ends in CRLF, so
            ' there is exactly one line feed after every form.
            texte = texte & pronom(i) & vbTab & pres(i) & vbCrLf
        Next

        Conjugaison.Text = texte

        position = 1

        ' InStr is 1-based, so a line feed found at position p sits at 0-based index p-1, and the
        ' 6 characters before it start at p-7. For example, the first line is "je " plus three
        ' tabs plus "suis  ", which is 12 characters; the line feed is found at 13, and Select(6,
        ' 6) covers "suis  ". The arithmetic assumes each line break in Conjugaison.Text is a
        ' single line feed character. Searching from position+1 moves past the previous match, and
        ' the loop stops when InStr returns 0.
        Do Until position = 0

            position = InStr(position + 1, Conjugaison.Text, vbLf)

            If position = 0 Then

                Exit Do

            Else

                Conjugaison.Select(position - 7, 6)
                Conjugaison.SelectionColor = Color.Red

            End If

        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim position As Integer
        Dim imparf(5) As String, pronom(5) As String, texte As String
        Dim i As Integer

        ' Imperfect forms are padded to 7 characters, the length of "étaient", which is why this
        ' loop selects 7 characters starting at p-8.
        imparf(0) = "étais  "
        imparf(1) = "étais  "
        imparf(2) = "était  "
        imparf(3) = "étions "
        imparf(4) = "étiez  "
        imparf(5) = "étaient"

        ' "j' " replaces "je " because every imperfect form of être begins with a vowel.
        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab


        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & imparf(i) & vbCrLf
        Next

        Conjugaison.Text = texte

        position = 1

        Do Until position = 0

            position = InStr(position + 1, Conjugaison.Text, vbLf)

            If position = 0 Then

                Exit Do

            Else

                ' The offset is one more than in the other tenses to match the 7-character width.
                Conjugaison.Select(position - 8, 7)
                Conjugaison.SelectionColor = Color.Red

            End If

        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim position As Integer
        Dim fut(5) As String, pronom(5) As String, texte As String
        Dim i As Integer

        ' These are padded to 6 characters like the present forms, to match Select(position - 7,
        ' 6) below.
        fut(0) = "serai "
        fut(1) = "seras "
        fut(2) = "sera  "
        fut(3) = "serons"
        fut(4) = "serez "
        fut(5) = "seront"

        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab


        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & fut(i) & vbCrLf
        Next

        Conjugaison.Text = texte

        position = 1

        Do Until position = 0

            position = InStr(position + 1, Conjugaison.Text, vbLf)

            If position = 0 Then

                Exit Do

            Else

                Conjugaison.Select(position - 7, 6)
                Conjugaison.SelectionColor = Color.Red

            End If

        Loop

    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim position As Integer
        Dim Imper(2) As String, texte As String
        Dim i As Integer

        ' There are no pronouns here. Each entry is 8 characters with two leading spaces, so the
        ' 6-character selection below colours only the form and its trailing padding, for example
        ' "soyons" or "sois  ".
        Imper(0) = "  sois  "
        Imper(1) = "  soyons"
        Imper(2) = "  soyez "

        texte = ""
        For i = 0 To 2
            texte = texte & Imper(i) & vbCrLf
        Next

        Conjugaison.Text = texte

        position = 1

        Do Until position = 0

            position = InStr(position + 1, Conjugaison.Text, vbLf)

            If position = 0 Then

                Exit Do

            Else

                Conjugaison.Select(position - 7, 6)
                Conjugaison.SelectionColor = Color.Red

            End If

        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim position As Integer
        Dim pasSim(5) As String, pronom(5) As String, texte As String
        Dim i As Integer

        ' The passé simple forms follow the same 6-character padding rule, and the circumflex
        ' letters still count as one character each.
        pasSim(0) = "fus   "
        pasSim(1) = "fus   "
        pasSim(2) = "fut   "
        pasSim(3) = "fûmes "
        pasSim(4) = "fûtes "
        pasSim(5) = "furent"

        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab


        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & pasSim(i) & vbCrLf
        Next

        Conjugaison.Text = texte

        position = 1

        Do Until position = 0

            position = InStr(position + 1, Conjugaison.Text, vbLf)

            If position = 0 Then

                Exit Do

            Else

                Conjugaison.Select(position - 7, 6)
                Conjugaison.SelectionColor = Color.Red

            End If

        Loop

    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim Auxilliaire(5) As String, pronom(5) As String, texte As String
        Dim i As Integer

        ' The passé composé of être uses avoir as its auxiliary. Each entry ends with a space so
        ' the participle typed in participe follows it directly; if participe is empty, the lines
        ' end with the auxiliary and its space.
        Auxilliaire(0) = "ai "
        Auxilliaire(1) = "as "
        Auxilliaire(2) = "a "
        Auxilliaire(3) = "avons "
        Auxilliaire(4) = "avez "
        Auxilliaire(5) = "ont "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab


        texte = ""
        For i = 0 To 5
            ' No colouring pass follows, so the auxiliary and participle need no fixed width.
            texte = texte & pronom(i) & vbTab & Auxilliaire(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = texte

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim Auxilliaire(5) As String, pronom(5) As String, texte As String
        Dim i As Integer

        ' These imperfect forms of avoir, combined with the participle, give the plus-que-parfait.
        Auxilliaire(0) = "avais "
        Auxilliaire(1) = "avais "
        Auxilliaire(2) = "avait "
        Auxilliaire(3) = "avions "
        Auxilliaire(4) = "aviez "
        Auxilliaire(5) = "avaient "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab


        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & Auxilliaire(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = texte

    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim Auxilliaire(5) As String, pronom(5) As String, texte As String
        Dim i As Integer

        ' These passé simple forms of avoir, combined with the participle, give the passé
        ' antérieur.
        Auxilliaire(0) = "eus "
        Auxilliaire(1) = "eus "
        Auxilliaire(2) = "eut "
        Auxilliaire(3) = "eûmes "
        Auxilliaire(4) = "eûtes "
        Auxilliaire(5) = "eurent "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab


        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & Auxilliaire(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = texte

    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim Auxilliaire(5) As String, pronom(5) As String, texte As String
        Dim i As Integer

        ' These future forms of avoir, combined with the participle, give the futur antérieur, and
        ' "j' " is kept because each form starts with a vowel.
        Auxilliaire(0) = "aurai "
        Auxilliaire(1) = "auras "
        Auxilliaire(2) = "aura "
        Auxilliaire(3) = "aurons "
        Auxilliaire(4) = "aurez "
        Auxilliaire(5) = "auront "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab


        texte = ""
        For i = 0 To 5
            texte = texte & pronom(i) & vbTab & Auxilliaire(i) & participe.Text & vbCrLf
        Next

        Conjugaison.Text = texte
    End Sub
End Class
