''' <summary>
''' Builds conjugation tables for one verb whose infinitive comes either from the Verbes list or
''' from the module's Aconjuguer value when the form is activated. Both sources derive the same
''' three shared values: the radical (the infinitive minus its last two characters), the participle
''' (the radical plus "u") and the first letter in premiereL. Each tense button writes one line per
''' person into the Conjugaison rich text box, and the simple tenses then color each ending red. A
''' verb must be set first; otherwise the radical, the participle and premiereL are empty.
''' </summary>
Public Class TroisiemeCourir
    ''' <summary>
    ''' First character of the infinitive. The simple tenses compare it with lowercase a, e, i, o, u
    ''' and é to choose the elided "j' " for the first person.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last module value applied by Activated, so the same value is not applied again each time
    ''' focus returns.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 follow person order; index 6 is the elided first person used only before a
    ''' vowel. The trailing tabs line the forms up in one column.
    ''' </summary>
    Dim pronom As String() = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded to exactly three characters, because the coloring loop below
        ' selects a fixed width before each line break.
        Dim terminaison As String() = {"s  ", "s  ", "t  ", "ons", "ez ", "ent"}
        Dim resultat As String = ""
        Dim i As Integer = 0
        Do
            ' Only the first row (i = 0) can take the elision; all other persons always use
            ' pronom(i).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                resultat = resultat & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                resultat = resultat & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
            i += 1
        Loop Until i > 5
        Conjugaison.Text = resultat
        ' The rich text box stores each vbNewLine as a single LF, so a line's padded ending sits
        ' just before it. If InStr finds the LF at 1-based position p, the ending covers 0-based
        ' positions p-4 to p-2, which is exactly Select(i - 4, 3). The loop stops when InStr
        ' returns 0 after the last line.
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Padded to five characters to match the Select(i - 6, 5) width below.
        Dim terminaison As String() = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}
        Dim resultat As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                resultat = resultat & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                resultat = resultat & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
            i += 1
        Loop Until i > 5
        Conjugaison.Text = resultat
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' Same offset rule as the present tense with width 5: start = p - 6.
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' The endings include the "r" and are padded to four characters, so the red span is "rai "
        ' and not just "ai".
        Dim terminaison As String() = {"rai ", "ras ", "ra  ", "rons", "rez ", "ront"}
        Dim resultat As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                resultat = resultat & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                resultat = resultat & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
            i += 1
        Loop Until i > 5
        Conjugaison.Text = resultat
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            ' Width 4, so the span starts at p - 5.
            Conjugaison.Select(i - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Only the tu, nous and vous forms, with no pronoun column, so the loop runs three times.
        Dim terminaison As String() = {"s  ", "ons", "ez "}
        Dim resultat As String = ""
        Dim i As Integer = 0

        Do
            ' Each line is just the radical plus the ending. The highlight offset works as in the
            ' present tense because the endings are also three characters wide.
            resultat = resultat & radical.Text & terminaison(i) & vbNewLine
            i += 1
        Loop Until i > 2
        Conjugaison.Text = resultat
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Five-character endings, highlighted with Select(i - 6, 5) like the imparfait.
        Dim terminaison As String() = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim resultat As String = ""
        Dim i As Integer = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                resultat = resultat & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                resultat = resultat & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
            i += 1
        Loop Until i > 5
        Conjugaison.Text = resultat
        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit While
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Here terminaison holds the auxiliary, which is written before the participle.
        Dim terminaison As String() = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the shared field, and its first entry is always "j' " because
        ' every auxiliary form here starts with a vowel. No coloring follows, so the entries need
        ' no fixed width.
        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        Dim i As Integer = 0
        Do
            resultat = resultat & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
            i += 1
        Loop Until i > 5
        Conjugaison.Text = resultat

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Imperfect of the auxiliary, placed before the participle exactly as in the passé
        ' composé.
        Dim terminaison As String() = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        Dim i As Integer = 0
        Do
            resultat = resultat & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
            i += 1
        Loop Until i > 5
        Conjugaison.Text = resultat
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Passé simple of the auxiliary, followed by the participle.
        Dim terminaison As String() = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        Dim i As Integer = 0
        Do
            resultat = resultat & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
            i += 1
        Loop Until i > 5
        Conjugaison.Text = resultat
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future of the auxiliary, followed by the participle.
        Dim terminaison As String() = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom As String() = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        Dim i As Integer = 0
        Do
            resultat = resultat & pronom(i) & vbTab & terminaison(i) & participe.Text & vbNewLine
            i += 1
        Loop Until i > 5
        Conjugaison.Text = resultat
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The item needs at least two characters for this Substring. For example, "courir" gives
        ' the radical "cour".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        ' With the same example, the participle becomes "couru".
        participe.Text = radical.Text & "u"
        ' Holds the first letter ("c" for "courir") for the elision test in the simple tenses.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub


    'recuperer le verbe a conjuguer du module

    Private Sub TroisiemeCourir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Activated fires every time the form regains focus. It resets the labels to the module's
        ' verb only when it has changed since it was last applied, so a choice made in the list is
        ' kept. The value needs at least two characters for the Substring below.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the labels are rewritten, so the next activation with the same value
        ' returns at the check above.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "u"
        ' Repeats the derivation from the list handler so that both sources leave the same state.
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub
End Class
