''' <summary>
''' Builds conjugation tables for verbs whose stem is the infinitive minus its last three letters,
''' and each tense button writes its table into the Conjugaison box. A verb reaches the form either
''' from the Verbes list or, on activation, from ModuleTroisiemeGroupe.Aconjuguer. Both paths fill
''' infinitif, radical and participe and set the shared fields premiereL and derniereL, which the
''' tense handlers then read, so a verb must be loaded before a tense is clicked. The simple tenses
''' add fixed-width endings to the stem and colour them red. The compound tenses choose avoir or
''' être from a trailing asterisk on the verb name and make the participle agree.
''' </summary>
Public Class TroisiemeSentir
    ''' <summary>
    ''' Initial letter of the infinitive. The simple-tense handlers use it to pick the elided j'
    ''' when it is a lowercase a, e, i, o, u or é.
    ''' </summary>
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Last character of the chosen verb name. A * marks a verb whose compound tenses use être; any
    ''' other character selects avoir.
    ''' </summary>
    Dim derniereL As String
    ''' <summary>
    ''' Pronoun labels are padded with tabs so the forms line up in columns; the three-name
    ''' third-person label is long enough to need no tab. Index 6 is the elided first person and
    ''' only ever replaces index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9), "j' " & ChrW(9) & ChrW(9)}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        Dim output As String
        Dim count As Int32
        ' Each ending is padded with spaces to four characters so the colouring pass can select a
        ' fixed width; an ending of any other length would shift the red highlight. With radical
        ' sen, index 3 gives sentons.
        Dim terminaison() As String = {"s   ", "s   ", "t   ", "tons", "tez ", "tent"}
        Dim i As Int32
        output = ""
        For i = 0 To 5
            ' Only row 0 is elided: an infinitive starting with o gives j' in the first row, while
            ' the other rows keep pronom(i).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                output = output & pronom(6) & ChrW(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                output = output & pronom(i) & ChrW(9) & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = output

        ' colorier les terminaison
        count = 1
        ' InStr returns 0 when no further line feed exists, and False converts to 0, so the loop
        ' stops after the last row. count starts at 1, so the first search begins at position 2.
        Do While count <> False
            count = InStr(count + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If count = False Then Exit Do
            ' count is the 1-based position of a line feed and Select takes a 0-based start. For a
            ' line feed at p, whose 0-based index is p - 1, Select(p - 5, 4) covers indexes p - 5
            ' to p - 2, the four characters directly before it, where the padded ending sits.
            Conjugaison.Select(count - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click

        Dim output As String
        Dim count As Int32
        ' Endings are padded to six characters to match Select(count - 7, 6) below. For example,
        ' sen plus tais gives sentais.
        Dim terminaison() As String = {"tais  ", "tais  ", "tait  ", "tions ", "tiez  ", "taient"}
        Dim i As Int32
        output = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                output = output & pronom(6) & ChrW(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                output = output & pronom(i) & ChrW(9) & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = output

        ' colorier les terminaison
        count = 1
        Do While count <> False
            count = InStr(count + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If count = False Then Exit Do
            ' Same arithmetic as the present tense, widened to the six-character endings: the
            ' selection runs from index p - 7 to p - 2 for a line feed at p.
            Conjugaison.Select(count - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim output As String
        Dim count As Int32
        ' These endings restore the t removed with the stem, so sen plus tirai gives sentirai. The
        ' six-character padding keeps the highlight aligned.
        Dim terminaison() As String = {"tirai ", "tiras ", "tira  ", "tirons", "tirez ", "tiront"}
        Dim i As Int32
        output = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                output = output & pronom(6) & ChrW(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                output = output & pronom(i) & ChrW(9) & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = output

        ' colorier les terminaison
        count = 1
        Do While count <> False
            count = InStr(count + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If count = False Then Exit Do
            Conjugaison.Select(count - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim output As String
        Dim count As Int32
        ' The imperative has three forms (second singular, first and second plural) and no
        ' pronouns, so no elision test is made. Its endings use the same four-character padding as
        ' the present.
        Dim terminaison() As String = {"s   ", "tons", "tez "}
        Dim i As Int32
        output = ""
        For i = 0 To 2
            output = output & radical.Text & terminaison(i) & vbCrLf
        Next i
        Conjugaison.Text = output

        ' colorier les terminaison
        count = 1
        Do While count <> False
            count = InStr(count + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If count = False Then Exit Do
            Conjugaison.Select(count - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim output As String
        Dim count As Int32
        ' Padded to six characters, tîmes and tîtes included, so the shared highlight width still
        ' fits every row.
        Dim terminaison() As String = {"tis   ", "tis   ", "tit   ", "tîmes ", "tîtes ", "tirent"}
        Dim i As Int32
        output = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                output = output & pronom(6) & ChrW(9) & radical.Text & terminaison(i) & vbCrLf
            Else
                output = output & pronom(i) & ChrW(9) & radical.Text & terminaison(i) & vbCrLf
            End If
        Next i

        Conjugaison.Text = output
        ' colorier les terminaison
        count = 1
        Do While count <> False
            count = InStr(count + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If count = False Then Exit Do
            Conjugaison.Select(count - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub


    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' The être arrays have eight entries because agreement needs separate il/on and elle rows
        ' and separate ils and elles rows. The avoir arrays keep six.
        Dim terminaisonE() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim pronomE() As String = {"je " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, on " & ChrW(9), "elle " & ChrW(9) & ChrW(9), "nous " & ChrW(9), "vous " & ChrW(9), "ils " & ChrW(9) & ChrW(9), "elles " & ChrW(9)}
        Dim pronomG() As String = {"j' " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9)}
        Dim terminaisonG() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim i As Int32
        Dim output As String
        output = ""
        ' Any last character other than * conjugates with avoir and leaves the participle
        ' unchanged. With *, the participle agrees: nothing is added for je, tu and il/on, e for
        ' elle, s for nous, vous and ils, and es for elles. Compound tenses are not coloured.
        If derniereL <> "*" Then
            For i = 0 To 5
                output = output & pronomG(i) & ChrW(9) & terminaisonG(i) & participe.Text & vbCrLf
            Next i
        Else
            ' Rows 0 to 2 (je, tu, il/on) take the bare participle. Rows 3 and 7 are written
            ' separately to add their feminine endings.
            For i = 0 To 2
                output = output & pronomE(i) & ChrW(9) & terminaisonE(i) & participe.Text & vbCrLf
            Next i
            output = output & pronomE(3) & ChrW(9) & terminaisonE(3) & participe.Text & "e" & vbCrLf
            For i = 4 To 6
                output = output & pronomE(i) & ChrW(9) & terminaisonE(i) & participe.Text & "s" & vbCrLf
            Next i
            output = output & pronomE(7) & ChrW(9) & terminaisonE(7) & participe.Text & "es" & vbCrLf
        End If
        Conjugaison.Text = output
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim terminaisonE() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}

        ' pronomE starts with j' here because every être form of this tense begins with a vowel,
        ' unlike the je used by the other compound tenses.
        Dim pronomE() As String = {"j' " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, on " & ChrW(9), "elle " & ChrW(9) & ChrW(9), "nous " & ChrW(9), "vous " & ChrW(9), "ils " & ChrW(9) & ChrW(9), "elles " & ChrW(9)}

        Dim pronomG() As String = {"j' " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9)}
        Dim terminaisonG() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim i As Int32
        Dim output As String
        output = ""
        If derniereL <> "*" Then
            For i = 0 To 5
                output = output & pronomG(i) & ChrW(9) & terminaisonG(i) & participe.Text & vbCrLf
            Next i
        Else
            For i = 0 To 2
                output = output & pronomE(i) & ChrW(9) & terminaisonE(i) & participe.Text & vbCrLf
            Next i
            output = output & pronomE(3) & ChrW(9) & terminaisonE(3) & participe.Text & "e" & vbCrLf
            For i = 4 To 6
                output = output & pronomE(i) & ChrW(9) & terminaisonE(i) & participe.Text & "s" & vbCrLf
            Next i
            output = output & pronomE(7) & ChrW(9) & terminaisonE(7) & participe.Text & "es" & vbCrLf
        End If
        Conjugaison.Text = output
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The singular être forms carry a two-space pad. These rows are never coloured, so the
        ' padding does not affect any selection.
        Dim terminaisonE() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}

        Dim pronomE() As String = {"je " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, on " & ChrW(9), "elle " & ChrW(9) & ChrW(9), "nous " & ChrW(9), "vous " & ChrW(9), "ils " & ChrW(9) & ChrW(9), "elles " & ChrW(9)}

        Dim pronomG() As String = {"j' " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9)}
        Dim terminaisonG() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim i As Int32
        Dim output As String
        output = ""
        If derniereL <> "*" Then
            For i = 0 To 5
                output = output & pronomG(i) & ChrW(9) & terminaisonG(i) & participe.Text & vbCrLf
            Next i
        Else
            For i = 0 To 2
                output = output & pronomE(i) & ChrW(9) & terminaisonE(i) & participe.Text & vbCrLf
            Next i
            output = output & pronomE(3) & ChrW(9) & terminaisonE(3) & participe.Text & "e" & vbCrLf
            For i = 4 To 6
                output = output & pronomE(i) & ChrW(9) & terminaisonE(i) & participe.Text & "s" & vbCrLf
            Next i
            output = output & pronomE(7) & ChrW(9) & terminaisonE(7) & participe.Text & "es" & vbCrLf
        End If
        Conjugaison.Text = output
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The être and avoir forms differ in length, but no highlight is applied, so no fixed
        ' width is required here.
        Dim terminaisonE() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pronomE() As String = {"je " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, on " & ChrW(9), "elle " & ChrW(9) & ChrW(9), "nous " & ChrW(9), "vous " & ChrW(9), "ils " & ChrW(9) & ChrW(9), "elles " & ChrW(9)}

        Dim pronomG() As String = {"j' " & ChrW(9) & ChrW(9), "tu " & ChrW(9) & ChrW(9), "il, elle, on ", "nous " & ChrW(9), "vous " & ChrW(9), "ils, elles " & ChrW(9)}
        Dim terminaisonG() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim i As Int32
        Dim output As String
        output = ""
        If derniereL <> "*" Then
            For i = 0 To 5
                output = output & pronomG(i) & ChrW(9) & terminaisonG(i) & participe.Text & vbCrLf
            Next i
        Else
            For i = 0 To 2
                output = output & pronomE(i) & ChrW(9) & terminaisonE(i) & participe.Text & vbCrLf
            Next i
            output = output & pronomE(3) & ChrW(9) & terminaisonE(3) & participe.Text & "e" & vbCrLf
            For i = 4 To 6
                output = output & pronomE(i) & ChrW(9) & terminaisonE(i) & participe.Text & "s" & vbCrLf
            Next i
            output = output & pronomE(7) & ChrW(9) & terminaisonE(7) & participe.Text & "es" & vbCrLf
        End If
        Conjugaison.Text = output
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged

        Dim choisie As String
        choisie = Verbes.SelectedItem.ToString
        ' Reading the last character needs a selected, non-empty item. An empty name gives
        ' Substring a start of -1 and throws.
        derniereL = choisie.Substring(Len(choisie) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = choisie.Substring(0, Len(Verbes.SelectedItem) - 1)
        Else
            infinitif.Text = choisie
        End If

        ' The stem is the infinitive without its last three characters. For example, sentir gives
        ' sen and the participle senti. An infinitive shorter than three characters makes
        ' Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "ti"

        ' l'initial du verbe

        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs on every activation. The labels are reset from ModuleTroisiemeGroupe.Aconjuguer
    ''' only when it has changed since it was last applied, so a choice made in the combo is kept.
    ''' </summary>
    Private Sub TroisiemeSentir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        Dim choisie As String
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        choisie = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as Verbes_SelectedIndexChanged, so the labels and shared fields match
        ' whichever path set them last.
        derniereL = choisie.Substring(Len(choisie) - 1, 1)
        If derniereL = "*" Then
            infinitif.Text = choisie.Substring(0, Len(choisie) - 1)
        Else
            infinitif.Text = choisie
        End If

        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "ti"

        ' l'initial du verbe

        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
