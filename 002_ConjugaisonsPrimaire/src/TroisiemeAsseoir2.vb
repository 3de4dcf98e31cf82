''' <summary>
''' Builds French conjugation tables for a verb chosen from the Verbes list or taken from
''' Aconjuguer, and writes the chosen tense into the Conjugaison box when its button is clicked. The
''' list handler or Activated sets the infinitif, radical and participe labels and the premiereL
''' field together, and every tense handler reads them, so one of those two must run before a tense
''' is shown. Simple tenses join a pronoun, the radical and a fixed ending, then colour each ending
''' red. Compound tenses join a pronoun, a form of avoir and the participe, with no colouring.
''' </summary>
Public Class TroisiemeAsseoir2

    Private premiereL As String
    Private dernierAconjuguer As String
    ''' <summary>
    ''' Pronoun column, each entry padded with tabs so the forms line up; index 6 holds the elided
    ''' j', which replaces je (index 0) when the verb starts with a vowel.
    ''' </summary>
    Private pronom() As String = New String(6) {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Endings are padded with spaces to one width of five characters, because the highlight
        ' loop below selects a fixed length before each line break.
        Dim terminaison() As String = New String(5) {"ieds ", "ieds ", "ied  ", "eyons", "eyez ", "eyent"}
        Dim i, j As Integer
        Dim a As String

        a = ""
        j = 0
        While j <= 5
            ' Only the first row switches to j'. The test matches only the lowercase letters a, e,
            ' i, o, u and é, so a verb starting with any other letter keeps je.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                ' With radical ass, this row reads j' and tabs, then assieds.
                a = a & pronom(6) & vbTab & radical.Text & terminaison(j) & vbNewLine
            Else
                a = a & pronom(j) & vbTab & radical.Text & terminaison(j) & vbNewLine
            End If
            j = j + 1

        End While

        Conjugaison.Text = a

        ' Finds each line feed in turn and colours the five characters before it, which are
        ' exactly the ending. If the LF sits at 1-based position i, its 0-based index is i-1, so
        ' the ending runs from i-6 to i-2. This relies on each line break being stored as a single
        ' LF in the box; when InStr returns 0 after the last row, the loop ends.
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Padded to seven characters, the length of eyaient, to match Select(i - 8, 7) below.
        Dim terminaison() As String = New String(5) {"eyais  ", "eyais  ", "eyait  ", "eyions ", "eyiez  ", "eyaient"}
        Dim i, j As Integer
        Dim a As String

        a = ""
        j = 0
        While j <= 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                a = a & pronom(6) & vbTab & radical.Text & terminaison(j) & vbNewLine
            Else
                a = a & pronom(j) & vbTab & radical.Text & terminaison(j) & vbNewLine
            End If
            j = j + 1
        End While

        Conjugaison.Text = a

        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        ' Padded to six characters, to match Select(i - 7, 6) below.
        Dim terminaison() As String = New String(5) {"iérai ", "iéras ", "iéra  ", "iérons", "iérez ", "iéront"}
        Dim i, j As Integer
        Dim a As String

        a = ""
        j = 0
        While j <= 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                a = a & pronom(6) & vbTab & radical.Text & terminaison(j) & vbNewLine
            Else
                a = a & pronom(j) & vbTab & radical.Text & terminaison(j) & vbNewLine
            End If
            j = j + 1
        End While

        Conjugaison.Text = a
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click

        ' Only the tu, nous and vous forms are built, so there are three rows and no pronoun is
        ' written.
        Dim terminaison() As String = New String(2) {"ieds ", "eyons", "eyez "}
        Dim i, j As Integer
        Dim a As String

        a = ""
        j = 0
        While j <= 2

            a = a & radical.Text & terminaison(j) & vbNewLine

            j = j + 1

        End While

        Conjugaison.Text = a
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub


    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click

        ' Five-character endings; with radical ass they give assis, assit and assîmes.
        Dim terminaison() As String = New String(5) {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        Dim i, j As Integer
        Dim a As String
        a = ""
        j = 0
        While j <= 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And j = 0 Then
                a = a & pronom(6) & vbTab & radical.Text & terminaison(j) & vbNewLine
            Else
                a = a & pronom(j) & vbTab & radical.Text & terminaison(j) & vbNewLine
            End If
            j = j + 1
        End While

        Conjugaison.Text = a
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While

    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Forms of avoir for the passé composé, each with a trailing space so the participe
        ' follows directly.
        Dim Aux() As String = New String(5) {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local list shadows the field. Its first entry is always j', because every auxiliary
        ' form in these compound tenses starts with a vowel.
        Dim pronom() As String = New String(5) {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim a As String
        Dim j As Integer
        a = ""
        j = 0
        While j <= 5

            a = a & pronom(j) & vbTab & Aux(j) & participe.Text & vbNewLine

            j = j + 1

        End While

        Conjugaison.Text = a

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same build as the passé composé, using avoir in the imparfait; with participe assis, the
        ' first row reads j' avais assis.
        Dim Aux() As String = New String(5) {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = New String(5) {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim a As String
        Dim j As Integer
        a = ""
        j = 0
        While j <= 5

            a = a & pronom(j) & vbTab & Aux(j) & participe.Text & vbNewLine

            j = j + 1

        End While

        Conjugaison.Text = a
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Passé simple forms of avoir, which make the first row j' eus assis.
        Dim Aux() As String = New String(5) {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = New String(5) {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim a As String
        Dim j As Integer
        a = ""
        j = 0
        While j <= 5

            a = a & pronom(j) & vbTab & Aux(j) & participe.Text & vbNewLine

            j = j + 1

        End While

        Conjugaison.Text = a
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Futur forms of avoir. No vowel test is needed, since each form begins with a vowel and
        ' the local pronoun list already starts with j'.
        Dim Aux() As String = New String(5) {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = New String(5) {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}

        Dim a As String
        Dim j As Integer
        a = ""
        j = 0
        While j <= 5

            a = a & pronom(j) & vbTab & Aux(j) & participe.Text & vbNewLine

            j = j + 1

        End While

        Conjugaison.Text = a
    End Sub


    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub


    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last four characters of the infinitive to get the stem, so asseoir becomes
        ' ass. The item must be at least four characters long, or Substring gets a negative
        ' length.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' The past participle is the stem plus is, so ass gives assis.
        participe.Text = radical.Text & "is"
        ' Kept for the vowel test that picks j' over je in the simple tenses.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeAsseoir2_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus. It resets the labels to Aconjuguer only
        ' when it has changed since it was last applied, so a verb picked in the list is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded first, so that a later activation with the same value returns early.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in the list handler, so both paths leave the labels and premiereL
        ' consistent with one another.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "is"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
