''' <summary>
''' Builds French conjugation tables for an infinitive that is either picked in the Verbes list or
''' taken from ModuleTroisiemeGroupe.Aconjuguer when the form is activated. Both of those handlers
''' fill infinitif, radical, participe and premiereL, and every tense button reads those values.
''' Simple tenses append fixed-width endings to the radical and then colour each ending red in
''' Conjugaison. Compound tenses put an auxiliary form before the participle and leave the text
''' uncoloured.
''' </summary>
Public Class TroisiemeRompre
    ''' <summary>
    ''' First character of the infinitive. Only lowercase a, e, i, o, u or é make the first-person
    ''' line use the elided pronoun, so an uppercase or other accented vowel keeps "je".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Value of Aconjuguer last applied by the Activated handler, used to tell a new value from one
    ''' already shown.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 are the six persons and index 6 is the elided form that replaces index 0. The
    ''' tabs pad the short pronouns so the verb column lines up after the extra Chr(9) each line
    ''' adds.
    ''' </summary>
    Dim pronom() As String = New String(6) {"je " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " & Chr(9), "ils, elles " & Chr(9), "j' " & Chr(9) & Chr(9)}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer
        ' Every ending is padded to exactly 3 characters, so the last 3 characters before each
        ' line break are always the ending, which the colouring loop depends on.
        Dim terminaison2() As String = New String(5) {"s  ", "s  ", "t  ", "ons", "ez ", "ent"}

        Dim texte2 As String = ""

        For i = 0 To 5
            ' Elision applies only to the first person singular, i = 0.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte2 = texte2 + pronom(6) + Chr(9) + radical.Text + terminaison2(i) + vbNewLine
            Else
                texte2 = texte2 + pronom(i) + Chr(9) + radical.Text + terminaison2(i) + vbNewLine
            End If
        Next

        Conjugaison.Text = texte2
        ' Starting at 1 makes the first search begin at position 2. Each pass then searches just
        ' past the previous line feed and stops when InStr returns 0.
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' InStr is 1-based, so a line feed found at i sits at 0-based index i-1, and the
            ' 3-character ending occupies i-4 to i-2. This holds only if the control stores each
            ' vbNewLine as a single Lf, as a RichTextBox does. For example, "je romps  " followed
            ' by Lf at i = 20 selects indices 16 to 18, which is "s  ".
            Conjugaison.Select(i - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim terminaison2() As String = New String(5) {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim texte2 As String = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte2 = texte2 + pronom(6) + Chr(9) + radical.Text + terminaison2(i) + vbNewLine
            Else
                texte2 = texte2 + pronom(i) + Chr(9) + radical.Text + terminaison2(i) + vbNewLine
            End If
        Next
        Conjugaison.Text = texte2
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' A width of 5 matches the padded imparfait endings, whose longest form is "aient".
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim terminaison2() As String = New String(5) {"rai ", "ras ", "ra  ", "rons", "rez ", "ront"}
        Dim texte2 As String = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte2 = texte2 + pronom(6) + Chr(9) + radical.Text + terminaison2(i) + vbNewLine
            Else
                texte2 = texte2 + pronom(i) + Chr(9) + radical.Text + terminaison2(i) + vbNewLine
            End If
        Next
        Conjugaison.Text = texte2

        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' A width of 4 matches the padded future endings such as "rons".
            Conjugaison.Select(i - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim terminaison2() As String = New String(2) {"s  ", "ons", "ez "}
        Dim texte2 As String = ""

        For i = 0 To 2
            ' The imperative has no pronouns and only three lines, for tu, nous and vous.
            texte2 = texte2 + radical.Text + terminaison2(i) + vbNewLine
        Next
        Conjugaison.Text = texte2

        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' Uses the same 3-character width as the present.
            Conjugaison.Select(i - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim terminaison2() As String = New String(5) {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim texte2 As String = ""
        Dim i As Integer
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                texte2 = texte2 + pronom(6) + Chr(9) + radical.Text + terminaison2(i) + vbNewLine
            Else
                texte2 = texte2 + pronom(i) + Chr(9) + radical.Text + terminaison2(i) + vbNewLine
            End If
        Next

        Conjugaison.Text = texte2
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' A width of 5 matches the padded passé simple endings such as "irent".
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim terminaison2() As String = New String(5) {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The first person is always "j' " here because each auxiliary form starts with a vowel,
        ' so premiereL is not consulted. These compound tenses do no colouring.
        Dim pronoms() As String = New String(5) {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}
        Dim texte2 As String = ""
        Dim i As Integer
        For i = 0 To 5

            ' In the compound tenses the auxiliary comes first and the participle follows, instead
            ' of radical plus ending.
            texte2 = texte2 + pronoms(i) + Chr(9) + terminaison2(i) + participe.Text + vbCrLf
        Next

        Conjugaison.Text = texte2

    End Sub
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Imperfect forms of avoir produce the plus-que-parfait with the same layout as the passé
        ' composé.
        Dim terminaison2() As String = New String(5) {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronoms() As String = New String(5) {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}
        Dim texte2 As String = ""
        Dim i As Integer
        For i = 0 To 5

            texte2 = texte2 + pronoms(i) + Chr(9) + terminaison2(i) + participe.Text + vbCrLf
        Next

        Conjugaison.Text = texte2

    End Sub
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Auxiliary forms for the passé antérieur, combined with the participle in the same way.
        Dim terminaison2() As String = New String(5) {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronoms() As String = New String(5) {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}
        Dim texte2 As String = ""
        Dim i As Integer
        For i = 0 To 5

            texte2 = texte2 + pronoms(i) + Chr(9) + terminaison2(i) + participe.Text + vbCrLf
        Next

        Conjugaison.Text = texte2

    End Sub
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future forms of avoir produce the futur antérieur.
        Dim terminaison2() As String = New String(5) {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronoms() As String = New String(5) {"j' " + Chr(9) + Chr(9), "tu " + Chr(9) + Chr(9), "il, elle, on ", "nous " + Chr(9), "vous " + Chr(9), "ils, elles " + Chr(9)}
        Dim texte2 As String = ""
        Dim i As Integer
        For i = 0 To 5

            texte2 = texte2 + pronoms(i) + Chr(9) + terminaison2(i) + participe.Text + vbCrLf
        Next

        Conjugaison.Text = texte2

    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last two letters of the infinitive. For example, "rompre" gives radical
        ' "romp", participle "rompu" and premiereL "r". An infinitive shorter than two characters
        ' makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus. It resets the verb to Aconjuguer only when
    ''' it has changed since it was last applied, so a choice made in the list is kept.
    ''' </summary>
    Private Sub TroisiemeRompre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the fields are refilled, so later activations with the same value exit
        ' at the check above and keep the list choice.
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Uses the same derivation as Verbes_SelectedIndexChanged, so a change to one must be made
        ' in both.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
