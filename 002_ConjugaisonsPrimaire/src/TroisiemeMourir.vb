''' <summary>
''' A form that shows the conjugation of "mourir" in a rich text box, one tense per button. The
''' simple tenses (present, imparfait, futur, impératif, passé simple) write fixed, space-padded
''' verb forms. They then walk the text line by line and colour every letter after the first red.
''' The compound tenses join a fixed auxiliary, the participle from the `participe` box and an
''' agreement ending. On load, the infinitive comes from `ModuleTroisiemeGroupe.Aconjuguer`, and the
''' radical and participle are derived from it, so the compound-tense buttons depend on `Load`
''' having run first.
''' </summary>
Public Class TroisiemeMourir
    ''' <summary>
    ''' Holds the first letter of the infinitive. It is set once in `TroisiemeMourir_Load`.
    ''' </summary>
    Dim premiereL As String

    ''' <summary>
    ''' Builds six pronoun and verb lines, shows them, then scans for each line feed to find where
    ''' each verb ends and recolours it.
    ''' </summary>
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim affichage As String
        Dim i, j, poseCurseur As Integer
        Dim pronom(5) As String
        Dim verbe(5) As String

        ' Every form is padded with spaces to the same width of 7 characters. The highlight loop
        ' counts back a fixed distance from each line end, so a form of a different length would
        ' shift the red selection.
        verbe(0) = "meurs  "
        verbe(1) = "meurs  "
        verbe(2) = "meurt  "
        verbe(3) = "mourons"
        verbe(4) = "mourez "
        verbe(5) = "meurent"


        ' These tabs only align the columns. The highlight offsets count back from the line end,
        ' so changing the pronouns does not move the selection.
        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        affichage = ""

        For i = 0 To 5
            ' Each line is pronoun, tab, padded verb, then CRLF.
            affichage = affichage & pronom(i) & vbTab & verbe(i) & vbCrLf
        Next

        ' The text must be assigned before selecting, because `Select` and `SelectionColor` act on
        ' the box's current contents. Assigning new text also drops the colours from any earlier
        ' click.
        Conjugaison.Text = affichage
        j = 1
        While j <> 0
            ' `InStr` is 1-based and returns 0 when no further line feed exists, which ends the
            ' loop. Searching from j+1 resumes just past the previous line feed. The offset
            ' arithmetic assumes each line ends with a single LF in `Conjugaison.Text`.
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit While
            ' Example, first line "je ", three tabs, "meurs  ", LF: the LF is at 1-based 14, so
            ' the start is 7. This is 0-based index 7, the "e", and 6 characters "eurs  " turn red
            ' while "m" keeps the default colour.
            poseCurseur = j - 7 'On calcule la position de la lettre qui suit la première lettre du verbe
            Conjugaison.Select(poseCurseur, 6)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim affichage As String
        Dim i, j, poseCurseur As Integer
        Dim pronom(5) As String
        Dim verbe(5) As String

        ' The width is 9 here, set by "mouraient", so the offsets below become 9 and 8.
        verbe(0) = "mourais  "
        verbe(1) = "mourais  "
        verbe(2) = "mourait  "
        verbe(3) = "mourions "
        verbe(4) = "mouriez  "
        verbe(5) = "mouraient"


        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        affichage = ""

        For i = 0 To 5
            affichage = affichage & pronom(i) & vbTab & verbe(i) & vbCrLf
        Next

        Conjugaison.Text = affichage
        j = 1
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit While
            ' Starts one character past the verb's first letter: the width 9 minus the first
            ' letter gives length 8.
            poseCurseur = j - 9
            Conjugaison.Select(poseCurseur, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim affichage As String
        Dim i, j, poseCurseur As Integer
        Dim pronom(5) As String
        Dim verbe(5) As String

        ' The width is 8, set by "mourrons" and "mourront". The offsets below are 8 and 7.
        verbe(0) = "mourrai "
        verbe(1) = "mourras "
        verbe(2) = "mourra  "
        verbe(3) = "mourrons"
        verbe(4) = "mourrez "
        verbe(5) = "mourront"


        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        affichage = ""

        For i = 0 To 5
            affichage = affichage & pronom(i) & vbTab & verbe(i) & vbCrLf
        Next

        Conjugaison.Text = affichage
        j = 1
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit While
            ' Same rule with width 8: start at j-8 and colour 7 characters.
            poseCurseur = j - 8
            Conjugaison.Select(poseCurseur, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' There are only three forms and no pronouns, so each line is just the padded verb and CRLF.
    ''' The end-of-line arithmetic is unchanged.
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim affichage As String
        Dim i, j, poseCurseur As Integer
        Dim verbe(2) As String

        verbe(0) = "meurs  "
        verbe(1) = "mourons"
        verbe(2) = "mourez "

        affichage = ""

        For i = 0 To 2
            affichage = affichage & verbe(i) & vbCrLf
        Next

        Conjugaison.Text = affichage
        j = 1
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit While
            ' The width is 7, as in the present, giving j-7 and length 6. Example: "meurs  " plus
            ' LF puts LF at 8, so the selection starts at index 1, the "e".
            poseCurseur = j - 7
            Conjugaison.Select(poseCurseur, 6)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim affichage As String
        Dim i, j, poseCurseur As Integer
        Dim pronom(5) As String
        Dim verbe(5) As String

        ' The width is 9. "û" counts as one character in the string, so "mourûmes " is still 9
        ' long.
        verbe(0) = "mourus   "
        verbe(1) = "mourus   "
        verbe(2) = "mourut   "
        verbe(3) = "mourûmes "
        verbe(4) = "mourûtes "
        verbe(5) = "moururent"


        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, elle, on "
        pronom(3) = "nous " & vbTab
        pronom(4) = "vous " & vbTab
        pronom(5) = "ils, elles " & vbTab

        affichage = ""

        For i = 0 To 5
            affichage = affichage & pronom(i) & vbTab & verbe(i) & vbCrLf
        Next

        Conjugaison.Text = affichage
        j = 1
        While j <> 0
            j = InStr(j + 1, Conjugaison.Text, vbLf)
            If j = 0 Then Exit While
            ' Uses the same offsets as the imparfait because both tenses pad to 9.
            poseCurseur = j - 9
            Conjugaison.Select(poseCurseur, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Eight rows split "elle" and "elles" out so the participle can agree. There is no
    ''' highlighting, so the auxiliaries need no padding.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim verbe(7), affichage, pronom(7) As String
        Dim i As Integer

        verbe(0) = "suis "
        verbe(1) = "es "
        verbe(2) = "est "
        verbe(3) = "est "
        verbe(4) = "sommes "
        verbe(5) = "êtes "
        verbe(6) = "sont "
        verbe(7) = "sont "

        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, on " & vbTab
        pronom(3) = "elle " & vbTab & vbTab
        pronom(4) = "nous " & vbTab
        pronom(5) = "vous " & vbTab
        pronom(6) = "ils " & vbTab & vbTab
        pronom(7) = "elles " & vbTab

        affichage = ""

        ' Rows 0 to 2 (je, tu, il/on) take the bare participle.
        For i = 0 To 2
            affichage = affichage & pronom(i) & vbTab & verbe(i) & participe.Text & vbCrLf
        Next

        ' Feminine singular adds "e". For example, "mort" becomes "morte".
        affichage = affichage & pronom(3) & vbTab & verbe(3) & participe.Text & "e" & vbCrLf

        For i = 4 To 6

            ' Rows 4 to 6 (nous, vous, ils) all add "s". Vous is treated as plural here.
            affichage = affichage & pronom(i) & vbTab & verbe(i) & participe.Text & "s" & vbCrLf
        Next

        ' Feminine plural adds "es", giving "mortes".
        affichage = affichage & pronom(7) & vbTab & verbe(7) & participe.Text & "es" & vbCrLf

        ' The text is written from `participe.Text` as it stands at click time. An empty box
        ' yields auxiliaries followed only by endings.
        Conjugaison.Text = affichage

    End Sub

    ''' <summary>
    ''' Same layout as the passé composé with "être" in the imparfait. Only the first pronoun is
    ''' elided to "j' ".
    ''' </summary>
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim verbe(7), affichage, pronom(7) As String
        Dim i As Integer

        verbe(0) = "étais "
        verbe(1) = "étais "
        verbe(2) = "était "
        verbe(3) = "était "
        verbe(4) = "étions "
        verbe(5) = "étiez "
        verbe(6) = "étaient "
        verbe(7) = "étaient "

        pronom(0) = "j' " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, on " & vbTab
        pronom(3) = "elle " & vbTab & vbTab
        pronom(4) = "nous " & vbTab
        pronom(5) = "vous " & vbTab
        pronom(6) = "ils " & vbTab & vbTab
        pronom(7) = "elles " & vbTab

        affichage = ""

        For i = 0 To 2
            affichage = affichage & pronom(i) & vbTab & verbe(i) & participe.Text & vbCrLf
        Next

        affichage = affichage & pronom(3) & vbTab & verbe(3) & participe.Text & "e" & vbCrLf

        For i = 4 To 6

            affichage = affichage & pronom(i) & vbTab & verbe(i) & participe.Text & "s" & vbCrLf
        Next

        affichage = affichage & pronom(7) & vbTab & verbe(7) & participe.Text & "es" & vbCrLf

        Conjugaison.Text = affichage
    End Sub

    ''' <summary>
    ''' Same eight-row agreement scheme, with the auxiliary in the passé simple.
    ''' </summary>
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim verbe(7), affichage, pronom(7) As String
        Dim i As Integer

        verbe(0) = "fus  "
        verbe(1) = "fus  "
        verbe(2) = "fut  "
        verbe(3) = "fut  "
        verbe(4) = "fûmes "
        verbe(5) = "fûtes "
        verbe(6) = "furent "
        verbe(7) = "furent "


        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, on " & vbTab
        pronom(3) = "elle " & vbTab & vbTab
        pronom(4) = "nous " & vbTab
        pronom(5) = "vous " & vbTab
        pronom(6) = "ils " & vbTab & vbTab
        pronom(7) = "elles " & vbTab

        affichage = ""

        For i = 0 To 2
            affichage = affichage & pronom(i) & vbTab & verbe(i) & participe.Text & vbCrLf
        Next

        affichage = affichage & pronom(3) & vbTab & verbe(3) & participe.Text & "e" & vbCrLf

        For i = 4 To 6

            affichage = affichage & pronom(i) & vbTab & verbe(i) & participe.Text & "s" & vbCrLf
        Next

        affichage = affichage & pronom(7) & vbTab & verbe(7) & participe.Text & "es" & vbCrLf

        Conjugaison.Text = affichage
    End Sub

    ''' <summary>
    ''' Same scheme, with the auxiliary in the futur.
    ''' </summary>
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim verbe(7), affichage, pronom(7) As String
        Dim i As Integer

        verbe(0) = "serai "
        verbe(1) = "seras "
        verbe(2) = "sera "
        verbe(3) = "sera "
        verbe(4) = "serons "
        verbe(5) = "serez "
        verbe(6) = "seront "
        verbe(7) = "seront "

        pronom(0) = "je " & vbTab & vbTab
        pronom(1) = "tu " & vbTab & vbTab
        pronom(2) = "il, on " & vbTab
        pronom(3) = "elle " & vbTab & vbTab
        pronom(4) = "nous " & vbTab
        pronom(5) = "vous " & vbTab
        pronom(6) = "ils " & vbTab & vbTab
        pronom(7) = "elles " & vbTab

        affichage = ""

        For i = 0 To 2
            affichage = affichage & pronom(i) & vbTab & verbe(i) & participe.Text & vbCrLf
        Next

        affichage = affichage & pronom(3) & vbTab & verbe(3) & participe.Text & "e" & vbCrLf

        For i = 4 To 6

            affichage = affichage & pronom(i) & vbTab & verbe(i) & participe.Text & "s" & vbCrLf
        Next

        affichage = affichage & pronom(7) & vbTab & verbe(7) & participe.Text & "es" & vbCrLf

        Conjugaison.Text = affichage
    End Sub

    Private Sub TroisiemeMourir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The infinitive is whatever the module holds when the form loads. The other boxes are all
        ' derived from it.
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Drops the last five characters. For "mourir" (6 characters) the radical is "m". An
        ' infinitive shorter than five characters makes `Substring` throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5) 'Pour dégager la partie invariable dans toutes conjugaisons
        ' "m" plus "ort" gives "mort", which every compound-tense button reads.
        participe.Text = radical.Text & "ort"
        premiereL = infinitif.Text.Substring(0, 1) 'On isole la première lettre
    End Sub
End Class
