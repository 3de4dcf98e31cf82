''' <summary>
''' Fills Conjugaison with the French conjugation of avoir for whichever tense button is clicked,
''' one line per person built as pronoun, tab, then verb form, ending with vbCrLf. The handlers for
''' the present, imperfect, future and passé simple, and the imperative handler, pad every form to
''' one fixed width per tense. They then walk the line feeds of the shown text and select that many
''' characters before each one to colour the form red. The four compound-tense handlers join an
''' auxiliary form with whatever is typed in participe and apply no colour. Each handler rebuilds
''' the whole text and replaces what was shown, so the handlers share no state and can run in any
''' order.
''' </summary>
Public Class AuxiliaireAvoir
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click


        Dim i As Integer
        Dim texte As String
        Dim formes(5) As String
        Dim pronom(5) As String


        ' Every present form is exactly 5 characters ("a" gets four spaces, "avons" none), because
        ' the highlighting loop below always selects 5 characters before each line feed.
        formes(0) = "ai" & "   " & ""
        formes(1) = "as" & "   " & ""
        formes(2) = "a" & "    " & ""
        formes(3) = "avons"
        formes(4) = "avez" & " "
        formes(5) = "ont" & "  "


        ' The pronouns only affect layout: the highlight counts back from the line end, so
        ' changing a pronoun's length or tab count never shifts which characters turn red.
        pronom(0) = "j' " & vbTab & vbTab & ""
        pronom(1) = "tu " & vbTab & vbTab & ""
        pronom(2) = "il, elle, on " & "" & ""
        pronom(3) = "nous " & vbTab & ""
        pronom(4) = "vous " & vbTab & ""
        pronom(5) = "ils, elles" & " " & vbTab

        texte = ""
        For i = 0 To 5

            ' The form is the last thing before vbCrLf, so its final padded character always sits
            ' just before the line break, which the highlight loop depends on.
            texte = texte & pronom(i) & vbTab & formes(i) & vbCrLf
        Next


        Conjugaison.Text = texte

        Dim position As Integer

        ' Starting at 1 makes the first search begin at character 2, which skips no line feed
        ' because every line starts with a pronoun.
        position = 1

        ' The RichTextBox stores each vbCrLf as a single line feed, so the character just before
        ' each line feed is the last one of a verb form. InStr is 1-based and Select is 0-based,
        ' so Select(position - 6, 5) takes the 5 characters before the line feed. For example, the first
        ' line "j' " + 2 tabs + tab + "ai   " is 11 characters, its line feed is at InStr position
        ' 12, and Select(6, 5) covers "ai   ".
        While position <> 0

            ' Each search starts one past the previous line feed, so every line is visited once,
            ' and InStr returns 0 after the last line.
            position = InStr(position + 1, Conjugaison.Text, vbLf)

            ' Without this exit the 0 returned after the last line would reach Select as a
            ' negative start.
            If position = 0 Then Exit While

            Conjugaison.Select(position - 6, 5)

            ' SelectionColor affects only the current selection, so each pass colours one form and
            ' leaves the pronouns in the default colour.
            Conjugaison.SelectionColor = Color.Red

        End While

    End Sub

    ''' <summary>
    ''' Imperfect, built and highlighted like the present but with width 7: the first line "j' "
    ''' plus three tabs plus "avais  " is 13 characters, its line feed is at InStr position 14, and
    ''' Select(6, 7) covers "avais  ".
    ''' </summary>
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim texte As String
        Dim formes(5) As String
        Dim pronom(5) As String


        ' Every form is padded to exactly 7 characters to match Select(position - 8, 7) below.
        formes(0) = "avais" & "  " & ""
        formes(1) = "avais" & "  " & ""
        formes(2) = "avait" & "  " & ""
        formes(3) = "avions "
        formes(4) = "aviez" & "  "
        formes(5) = "avaient"


        pronom(0) = "j' " & vbTab & vbTab & ""
        pronom(1) = "tu " & vbTab & vbTab & ""
        pronom(2) = "il, elle, on " & "" & ""
        pronom(3) = "nous " & vbTab & ""
        pronom(4) = "vous " & vbTab & ""
        pronom(5) = "ils, elles" & " " & vbTab

        texte = ""
        For i = 0 To 5

            texte = texte & pronom(i) & vbTab & formes(i) & vbCrLf
        Next


        Conjugaison.Text = texte

        Dim position As Integer

        position = 1

        While position <> 0

            position = InStr(position + 1, Conjugaison.Text, vbLf)

            If position = 0 Then Exit While

            ' The offset here must stay one more than the length; if the padded width changes
            ' without both, the red spills into the tab or cuts the form short.
            Conjugaison.Select(position - 8, 7)

            Conjugaison.SelectionColor = Color.Red

        End While

    End Sub

    ''' <summary>
    ''' Future, highlighted like the present but with width 6; "aura " gets one more space so that
    ''' it also reaches 6 characters.
    ''' </summary>
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim texte As String
        Dim formes(5) As String
        Dim pronom(5) As String


        ' Every form is padded to exactly 6 characters to match Select(position - 7, 6) below.
        formes(0) = "aurai" & " " & ""
        formes(1) = "auras" & " " & ""
        formes(2) = "aura " & " " & ""
        formes(3) = "aurons" & ""
        formes(4) = "aurez" & " "
        formes(5) = "auront"


        pronom(0) = "j' " & vbTab & vbTab & ""
        pronom(1) = "tu " & vbTab & vbTab & ""
        pronom(2) = "il, elle, on " & "" & ""
        pronom(3) = "nous " & vbTab & ""
        pronom(4) = "vous " & vbTab & ""
        pronom(5) = "ils, elles" & " " & vbTab

        texte = ""
        For i = 0 To 5

            texte = texte & pronom(i) & vbTab & formes(i) & vbCrLf
        Next


        Conjugaison.Text = texte

        Dim position As Integer

        position = 1

        While position <> 0

            position = InStr(position + 1, Conjugaison.Text, vbLf)

            If position = 0 Then Exit While

            Conjugaison.Select(position - 7, 6)

            Conjugaison.SelectionColor = Color.Red

        End While
    End Sub

    ''' <summary>
    ''' Imperative: three lines with no pronoun, each form 7 characters with two leading spaces, and
    ''' Select(position - 6, 5) colours only the last 5, skipping those spaces. For example, "  aie
    ''' " has its line feed at InStr position 8 and Select(2, 5) covers "aie  ". The second line's
    ''' line feed is at 16, and Select(10, 5) covers "ayons".
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim texte As String
        Dim formes(2) As String

        formes(0) = "  aie  "
        formes(1) = "  ayons"
        formes(2) = "  ayez "

        texte = ""
        For i = 0 To 2
            texte = texte & formes(i) & vbCrLf
        Next
        Conjugaison.Text = texte

        Dim position As Integer

        position = 1
        While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit While
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Passé simple, highlighted like the future with width 6.
    ''' </summary>
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim texte As String
        Dim formes(5) As String
        Dim pronom(5) As String


        ' Every form is padded to exactly 6 characters to match Select(position - 7, 6) below. "eûmes "
        ' counts û as one character.
        formes(0) = "eus" & "   " & ""
        formes(1) = "eus" & "   " & ""
        formes(2) = "eut" & "   " & ""
        formes(3) = "eûmes "
        formes(4) = "eûtes" & " "
        formes(5) = "eurent"


        pronom(0) = "j' " & vbTab & vbTab & ""
        pronom(1) = "tu " & vbTab & vbTab & ""
        pronom(2) = "il, elle, on " & "" & ""
        pronom(3) = "nous " & vbTab & ""
        pronom(4) = "vous " & vbTab & ""
        pronom(5) = "ils, elles" & " " & vbTab

        texte = ""
        For i = 0 To 5

            texte = texte & pronom(i) & vbTab & formes(i) & vbCrLf
        Next


        Conjugaison.Text = texte

        Dim position As Integer

        position = 1

        While position <> 0

            position = InStr(position + 1, Conjugaison.Text, vbLf)

            If position = 0 Then Exit While

            Conjugaison.Select(position - 7, 6)

            Conjugaison.SelectionColor = Color.Red

        End While
    End Sub

    ''' <summary>
    ''' Passé composé: the present-tense auxiliaries each end with one space, and participe.Text is
    ''' appended as typed without any check, so an empty box leaves only the auxiliary on each line;
    ''' no colour is applied.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim j As Integer
        Dim texte As String
        Dim auxiliaire(5) As String
        Dim pronom(5) As String


        auxiliaire(0) = "ai "
        auxiliaire(1) = "as "
        auxiliaire(2) = "a "
        auxiliaire(3) = "avons "
        auxiliaire(4) = "avez "
        auxiliaire(5) = "ont "


        pronom(0) = "j' " & vbTab & vbTab & ""
        pronom(1) = "tu " & vbTab & vbTab & ""
        pronom(2) = "il, elle, on " & "" & ""
        pronom(3) = "nous " & vbTab & ""
        pronom(4) = "vous " & vbTab & ""
        pronom(5) = "ils, elles" & " " & vbTab
        texte = ""

        For j = 0 To 5
            ' The participle is shared by all six persons, so it gets no agreement with the
            ' pronoun.
            texte = texte & pronom(j) & vbTab & auxiliaire(j) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Plus-que-parfait: same construction as the passé composé, with the imperfect auxiliary.
    ''' </summary>
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim j As Integer
        Dim texte As String
        Dim auxiliaire(5) As String
        Dim pronom(5) As String


        auxiliaire(0) = "avais "
        auxiliaire(1) = "avais "
        auxiliaire(2) = "avait "
        auxiliaire(3) = "avions "
        auxiliaire(4) = "aviez "
        auxiliaire(5) = "avaient "


        pronom(0) = "j' " & vbTab & vbTab & ""
        pronom(1) = "tu " & vbTab & vbTab & ""
        pronom(2) = "il, elle, on " & "" & ""
        pronom(3) = "nous " & vbTab & ""
        pronom(4) = "vous " & vbTab & ""
        pronom(5) = "ils, elles" & " " & vbTab
        texte = ""

        For j = 0 To 5
            texte = texte & pronom(j) & vbTab & auxiliaire(j) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Passé antérieur: same construction, with the passé simple auxiliary.
    ''' </summary>
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim j As Integer
        Dim texte As String
        Dim auxiliaire(5) As String
        Dim pronom(5) As String


        auxiliaire(0) = "eus "
        auxiliaire(1) = "eus "
        auxiliaire(2) = "eut "
        auxiliaire(3) = "eûmes "
        auxiliaire(4) = "eûtes "
        auxiliaire(5) = "eurent "


        pronom(0) = "j' " & vbTab & vbTab & ""
        pronom(1) = "tu " & vbTab & vbTab & ""
        pronom(2) = "il, elle, on " & "" & ""
        pronom(3) = "nous " & vbTab & ""
        pronom(4) = "vous " & vbTab & ""
        pronom(5) = "ils, elles" & " " & vbTab
        texte = ""

        For j = 0 To 5
            texte = texte & pronom(j) & vbTab & auxiliaire(j) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Futur antérieur: same construction, with the future auxiliary.
    ''' </summary>
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim j As Integer
        Dim texte As String
        Dim auxiliaire(5) As String
        Dim pronom(5) As String


        auxiliaire(0) = "aurai "
        auxiliaire(1) = "auras "
        auxiliaire(2) = "aura "
        auxiliaire(3) = "aurons "
        auxiliaire(4) = "aurez "
        auxiliaire(5) = "auront "


        pronom(0) = "j' " & vbTab & vbTab & ""
        pronom(1) = "tu " & vbTab & vbTab & ""
        pronom(2) = "il, elle, on " & "" & ""
        pronom(3) = "nous " & vbTab & ""
        pronom(4) = "vous " & vbTab & ""
        pronom(5) = "ils, elles" & " " & vbTab
        texte = ""

        For j = 0 To 5
            texte = texte & pronom(j) & vbTab & auxiliaire(j) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
    End Sub
End Class
