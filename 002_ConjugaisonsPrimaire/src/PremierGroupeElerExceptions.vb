Public Class PremierGroupeElerExceptions
    ''' <summary>
    ''' First letter of the current infinitive. The Verbes handler and the Activated handler set it,
    ''' and the simple-tense handlers compare it to decide whether the first person is elided.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Holds the last AconjuguerG1 value the Activated handler applied, so later activations can
    ''' tell whether the verb has changed.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 follow the six persons in order, and index 6 is the elided first person, used
    ''' only when i = 0. Tabs pad the shorter pronouns so the verb forms line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(ByVal sende As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Each ending is padded with spaces to five characters so the highlight loop can select a
        ' fixed width. The singular forms and "ils" take "èle", while nous and vous keep "el".
        Dim terminaison() As String = {"èle  ", "èles ", "èle  ", "elons", "elez ", "èlent"}
        Dim textetotal As String = ""
        Dim i As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                textetotal = textetotal + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                textetotal = textetotal + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = textetotal
        'mise en rouge des lettres changées
        Dim b As Integer = 1
        ' Walks the line breaks one after another. InStr is 1-based and searches from just past
        ' the previous hit, and it returns 0 once the last line has been passed.
        While b <> 0
            b = InStr(b + 1, Conjugaison.Text, vbLf)
            If b = 0 Then Exit While
            ' Select takes a 0-based start, so starting at b - 6 with length 5 covers the five
            ' characters before the line feed found at 1-based position b. That is where the
            ' padded ending was placed.
            Conjugaison.Select(b - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Every imparfait ending keeps "el" and is padded to seven characters to match the width
        ' selected below.
        Dim terminaison() As String = {"elais  ", "elais  ", "elait  ", "elions ", "eliez  ", "elaient"}
        Dim textetotal As String = ""
        Dim i As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                textetotal = textetotal + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                textetotal = textetotal + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = textetotal
        'mise en rouge des lettres changées
        Dim b As Integer = 1
        While b <> 0
            b = InStr(b + 1, Conjugaison.Text, vbLf)
            If b = 0 Then Exit While
            ' Same scan as in present_Click, widened to seven characters for the longer padded
            ' endings.
            Conjugaison.Select(b - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' The future takes the grave accent in every person, and each ending is padded to seven
        ' characters.
        Dim terminaison() As String = {"èlerai ", "èleras ", "èlera  ", "èlerons", "èlerez ", "èleront"}
        Dim textetotal As String = ""
        Dim i As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                textetotal = textetotal + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                textetotal = textetotal + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = textetotal
        'mise en rouge des lettres changées
        Dim b As Integer = 1
        While b <> 0
            b = InStr(b + 1, Conjugaison.Text, vbLf)
            If b = 0 Then Exit While
            ' Seven-character selection matching the padded future endings.
            Conjugaison.Select(b - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only the tu, nous and vous forms, with no pronoun. Each line
        ' therefore starts directly with the radical.
        Dim terminaison() As String = {"èle  ", "elons", "elez "}
        Dim textetotal As String = ""
        Dim i As Integer
        ' Three lines only, so the pronom array and premiereL play no part here.
        For i = 0 To 2
            textetotal = textetotal + radical.Text + terminaison(i) + vbCrLf
        Next
        Conjugaison.Text = textetotal
        'mise en rouge des lettres changées
        Dim b As Integer = 1
        While b <> 0
            b = InStr(b + 1, Conjugaison.Text, vbLf)
            If b = 0 Then Exit While
            ' Five-character width, matching the imperative endings above.
            Conjugaison.Select(b - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Passé simple endings keep "el" in every person and are padded to seven characters.
        Dim terminaison() As String = {"elai   ", "elas   ", "ela    ", "elâmes ", "elâtes ", "elèrent"}
        Dim textetotal As String = ""
        Dim i As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                textetotal = textetotal + pronom(6) + vbTab + radical.Text + terminaison(i) + vbCrLf
            Else
                textetotal = textetotal + pronom(i) + vbTab + radical.Text + terminaison(i) + vbCrLf
            End If
        Next
        Conjugaison.Text = textetotal
        'mise en rouge des lettres changées
        Dim b As Integer = 1
        While b <> 0
            b = InStr(b + 1, Conjugaison.Text, vbLf)
            If b = 0 Then Exit While
            Conjugaison.Select(b - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Every auxiliary form here begins with a vowel, so this local pronoun list starts with
        ' "j' " and hides the class field. premiereL is not consulted.
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim textetotal As String = ""
        Dim i As Integer
        For i = 0 To 5
            ' Each line is the pronoun, a tab, the auxiliary and the participle. Compound tenses
            ' get no red highlighting.
            textetotal = textetotal + pronom(i) + vbTab + auxiliaire(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = textetotal
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' The same layout as the passé composé, with the imparfait of avoir as auxiliary.
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim textetotal As String = ""
        Dim i As Integer
        For i = 0 To 5
            textetotal = textetotal + pronom(i) + vbTab + auxiliaire(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = textetotal
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The passé simple of avoir, all vowel-initial, so the elided "j' " still applies.
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim textetotal As String = ""
        Dim i As Integer
        For i = 0 To 5
            textetotal = textetotal + pronom(i) + vbTab + auxiliaire(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = textetotal
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The future of avoir builds the futur antérieur the same way as the other compound
        ' tenses.
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim textetotal As String = ""
        Dim i As Integer
        For i = 0 To 5
            textetotal = textetotal + pronom(i) + vbTab + auxiliaire(i) + participe.Text + vbCrLf
        Next
        Conjugaison.Text = textetotal
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Trim removes the spaces around the list entry before the stem is derived.
        infinitif.Text = (Verbes.SelectedItem.ToString.Trim(" "c))
        ' Drops the last four characters. "geler" has five, giving the radical "g". An infinitive
        ' shorter than four characters would make Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' The participle is the radical plus "elé", e.g. "g" + "elé" = "gelé". The compound-tense
        ' handlers read it.
        participe.Text = radical.Text + "elé"
        ' Kept exactly as typed, so only a lowercase first vowel triggers the elision test.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub PremierGroupeElerExceptions_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated runs each time the window regains focus. It resets the verb to AconjuguerG1 only
        ' when it has changed since it was last applied, so a pick from Verbes is kept.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = AconjuguerG1
        infinitif.Text = AconjuguerG1
        ' Same derivation as in Verbes_SelectedIndexChanged, applied to AconjuguerG1 instead of
        ' the list pick.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "elé"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
