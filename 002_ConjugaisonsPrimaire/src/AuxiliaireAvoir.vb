Public Class AuxiliaireAvoir
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click


        Dim i As Integer
        Dim p2 As String
        Dim p3(5) As String
        Dim p4(5) As String


        ' Every form is padded to exactly 5 characters because the colouring loop below selects a
        ' fixed 5 characters before each line break. A form of any other width would be coloured
        ' only partly, or along with part of the pronoun.
        p3(0) = "ai" & "   " & ""
        p3(1) = "as" & "   " & ""
        p3(2) = "a" & "    " & ""
        p3(3) = "avons"
        p3(4) = "avez" & " "
        p3(5) = "ont" & "  "


        ' The number of tabs depends on the pronoun's length, so that the verb forms line up in
        ' one column. "il, elle, on " is long enough to need only the shared tab added in the
        ' loop.
        p4(0) = "j' " & vbTab & vbTab & ""
        p4(1) = "tu " & vbTab & vbTab & ""
        p4(2) = "il, elle, on " & "" & ""
        p4(3) = "nous " & vbTab & ""
        p4(4) = "vous " & vbTab & ""
        p4(5) = "ils, elles" & " " & vbTab

        p2 = ""
        For i = 0 To 5

            p2 = p2 & p4(i) & vbTab & p3(i) & vbCrLf
        Next


        Conjugaison.Text = p2

        Dim PS As Integer

        PS = 1

        ' The RichTextBox stores each vbCrLf as a single line feed, so the character just before
        ' each line feed is the last one of a verb form. InStr is 1-based and Select is 0-based,
        ' so Select(PS - 6, 5) takes the 5 characters before the line feed. For example, the first
        ' line "j' " + 2 tabs + tab + "ai   " is 11 characters, its line feed is at InStr position
        ' 12, and Select(6, 5) covers "ai   ".
        While PS <> 0

            PS = InStr(PS + 1, Conjugaison.Text, vbLf)

            If PS = 0 Then Exit While

            Conjugaison.Select(PS - 6, 5)

            Conjugaison.SelectionColor = Color.Red

        End While

    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim p2 As String
        Dim p3(5) As String
        Dim p4(5) As String


        ' Every form is padded to exactly 7 characters to match Select(PS - 8, 7) below.
        p3(0) = "avais" & "  " & ""
        p3(1) = "avais" & "  " & ""
        p3(2) = "avait" & "  " & ""
        p3(3) = "avions "
        p3(4) = "aviez" & "  "
        p3(5) = "avaient"


        p4(0) = "j' " & vbTab & vbTab & ""
        p4(1) = "tu " & vbTab & vbTab & ""
        p4(2) = "il, elle, on " & "" & ""
        p4(3) = "nous " & vbTab & ""
        p4(4) = "vous " & vbTab & ""
        p4(5) = "ils, elles" & " " & vbTab

        p2 = ""
        For i = 0 To 5

            p2 = p2 & p4(i) & vbTab & p3(i) & vbCrLf
        Next


        Conjugaison.Text = p2

        Dim PS As Integer

        PS = 1

        While PS <> 0

            PS = InStr(PS + 1, Conjugaison.Text, vbLf)

            If PS = 0 Then Exit While

            Conjugaison.Select(PS - 8, 7)

            Conjugaison.SelectionColor = Color.Red

        End While

    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim p2 As String
        Dim p3(5) As String
        Dim p4(5) As String


        ' Every form is padded to exactly 6 characters to match Select(PS - 7, 6) below.
        p3(0) = "aurai" & " " & ""
        p3(1) = "auras" & " " & ""
        p3(2) = "aura " & " " & ""
        p3(3) = "aurons" & ""
        p3(4) = "aurez" & " "
        p3(5) = "auront"


        p4(0) = "j' " & vbTab & vbTab & ""
        p4(1) = "tu " & vbTab & vbTab & ""
        p4(2) = "il, elle, on " & "" & ""
        p4(3) = "nous " & vbTab & ""
        p4(4) = "vous " & vbTab & ""
        p4(5) = "ils, elles" & " " & vbTab

        p2 = ""
        For i = 0 To 5

            p2 = p2 & p4(i) & vbTab & p3(i) & vbCrLf
        Next


        Conjugaison.Text = p2

        Dim PS As Integer

        PS = 1

        While PS <> 0

            PS = InStr(PS + 1, Conjugaison.Text, vbLf)

            If PS = 0 Then Exit While

            Conjugaison.Select(PS - 7, 6)

            Conjugaison.SelectionColor = Color.Red

        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim cmp As String
        Dim p(2) As String

        ' Each entry is 7 characters, but the loop colours only the last 5, so the two leading
        ' spaces stay uncoloured.
        p(0) = "  aie  "
        p(1) = "  ayons"
        p(2) = "  ayez "

        cmp = ""
        For i = 0 To 2
            cmp = cmp & p(i) & vbCrLf
        Next
        Conjugaison.Text = cmp

        Dim PS As Integer

        PS = 1
        While PS <> 0
            PS = InStr(PS + 1, Conjugaison.Text, vbLf)
            If PS = 0 Then Exit While
            Conjugaison.Select(PS - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim p2 As String
        Dim p3(5) As String
        Dim p4(5) As String


        ' Every form is padded to exactly 6 characters to match Select(PS - 7, 6) below. "eûmes "
        ' counts û as one character.
        p3(0) = "eus" & "   " & ""
        p3(1) = "eus" & "   " & ""
        p3(2) = "eut" & "   " & ""
        p3(3) = "eûmes "
        p3(4) = "eûtes" & " "
        p3(5) = "eurent"


        p4(0) = "j' " & vbTab & vbTab & ""
        p4(1) = "tu " & vbTab & vbTab & ""
        p4(2) = "il, elle, on " & "" & ""
        p4(3) = "nous " & vbTab & ""
        p4(4) = "vous " & vbTab & ""
        p4(5) = "ils, elles" & " " & vbTab

        p2 = ""
        For i = 0 To 5

            p2 = p2 & p4(i) & vbTab & p3(i) & vbCrLf
        Next


        Conjugaison.Text = p2

        Dim PS As Integer

        PS = 1

        While PS <> 0

            PS = InStr(PS + 1, Conjugaison.Text, vbLf)

            If PS = 0 Then Exit While

            Conjugaison.Select(PS - 7, 6)

            Conjugaison.SelectionColor = Color.Red

        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim j As Integer
        Dim cmp As String
        Dim t(5) As String
        Dim v(5) As String


        ' The trailing space separates the auxiliary from the participle appended after it.
        t(0) = "ai "
        t(1) = "as "
        t(2) = "a "
        t(3) = "avons "
        t(4) = "avez "
        t(5) = "ont "


        v(0) = "j' " & vbTab & vbTab & ""
        v(1) = "tu " & vbTab & vbTab & ""
        v(2) = "il, elle, on " & "" & ""
        v(3) = "nous " & vbTab & ""
        v(4) = "vous " & vbTab & ""
        v(5) = "ils, elles" & " " & vbTab
        cmp = ""

        For j = 0 To 5
            ' The participle is read from the label's text, so changing that label changes all
            ' four compound tenses. These tenses apply no colouring.
            cmp = cmp & v(j) & vbTab & t(j) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = cmp
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim j As Integer
        Dim cmp As String
        Dim t(5) As String
        Dim v(5) As String


        t(0) = "avais "
        t(1) = "avais "
        t(2) = "avait "
        t(3) = "avions "
        t(4) = "aviez "
        t(5) = "avaient "


        v(0) = "j' " & vbTab & vbTab & ""
        v(1) = "tu " & vbTab & vbTab & ""
        v(2) = "il, elle, on " & "" & ""
        v(3) = "nous " & vbTab & ""
        v(4) = "vous " & vbTab & ""
        v(5) = "ils, elles" & " " & vbTab
        cmp = ""

        For j = 0 To 5
            cmp = cmp & v(j) & vbTab & t(j) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = cmp
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim j As Integer
        Dim cmp As String
        Dim t(5) As String
        Dim v(5) As String


        t(0) = "eus "
        t(1) = "eus "
        t(2) = "eut "
        t(3) = "eûmes "
        t(4) = "eûtes "
        t(5) = "eurent "


        v(0) = "j' " & vbTab & vbTab & ""
        v(1) = "tu " & vbTab & vbTab & ""
        v(2) = "il, elle, on " & "" & ""
        v(3) = "nous " & vbTab & ""
        v(4) = "vous " & vbTab & ""
        v(5) = "ils, elles" & " " & vbTab
        cmp = ""

        For j = 0 To 5
            cmp = cmp & v(j) & vbTab & t(j) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = cmp
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim j As Integer
        Dim cmp As String
        Dim t(5) As String
        Dim v(5) As String


        t(0) = "aurai "
        t(1) = "auras "
        t(2) = "aura "
        t(3) = "aurons "
        t(4) = "aurez "
        t(5) = "auront "


        v(0) = "j' " & vbTab & vbTab & ""
        v(1) = "tu " & vbTab & vbTab & ""
        v(2) = "il, elle, on " & "" & ""
        v(3) = "nous " & vbTab & ""
        v(4) = "vous " & vbTab & ""
        v(5) = "ils, elles" & " " & vbTab
        cmp = ""

        For j = 0 To 5
            cmp = cmp & v(j) & vbTab & t(j) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = cmp
    End Sub
End Class
