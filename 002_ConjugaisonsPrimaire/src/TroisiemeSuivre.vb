''' <summary>
''' Conjugates verbs whose infinitive ends in three letters that are dropped to get the stem, and
''' shows the forms in the Conjugaison box. Picking a verb in Verbes, or activating the form with a
''' new Aconjuguer value, fills infinitif, radical and participe and records the first letter in
''' premiereL. Each simple-tense button joins a pronoun, the radical text and a fixed-width ending
''' per person, then colours every ending red. The compound-tense buttons join a pronoun, an
''' auxiliary form and the participe text, with no colouring.
''' </summary>
Public Class TroisiemeSuivre
    ''' <summary>
    ''' Compared against lowercase vowels and "é" to choose the elided pronoun. It stays Nothing
    ''' until a verb is applied, so no elision happens before that.
    ''' </summary>
    Dim premiereL As String        'declaration variable premiereL
    ''' <summary>
    ''' Holds the last Aconjuguer value applied by the Activated handler, so a repeated activation
    ''' with the same value changes nothing.
    ''' </summary>
    Dim dernierAconjuguer As String

    ''' <summary>
    ''' Indices 0 to 5 are the six persons and index 6 is the elided "j'" form. The tabs pad each
    ''' pronoun so the verb forms line up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, _
       "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, _
         "j' " & vbTab & vbTab} 'variable pronom

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer
        ' Endings are space-padded to four characters because the colouring loop selects a fixed
        ' width. For example, "s   " after radical "sui" gives "suis   ".
        Dim consTerminaison() As String = {"s   ", "s   ", "t   ", "vons", "vez ", "vent"}
        Dim resultat As String
        resultat = ""
        For i = 0 To 5
            ' Only the first person can take pronom(6). The test is case-sensitive and covers just
            ' these six letters.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" _
            Or premiereL = "o" Or premiereL = "u" _
            Or premiereL = "é") _
            And i = 0 Then
                resultat = resultat & pronom(6) & vbTab & radical.Text & consTerminaison(i) & vbCrLf
            Else
                resultat = resultat & pronom(i) & vbTab & radical.Text & consTerminaison(i) & vbCrLf
            End If
        Next
        ' The text must be set before the loop, because Select and SelectionColor act on the box's
        ' current content.
        Conjugaison.Text = resultat
        ' Starting at 1 makes the first InStr search begin at position 2. InStr returns 0 when no
        ' further line feed exists, which ends the loop.
        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i > 0 Then
                ' InStr gives a 1-based position i for the line feed, so Select(i - 5, 4) covers
                ' the four characters just before it, which is the padded ending. This works only
                ' while every ending is exactly four characters long.
                Conjugaison.Select(i - 5, 4)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        ' Each ending here is padded to six characters, matching Select(i - 7, 6) below.
        Dim consTerminaison() As String = {"vais  ", "vais  ", "vait  ", "vions ", "viez  ", "vaient"}
        Dim resultat As String
        resultat = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" _
            Or premiereL = "o" Or premiereL = "u" _
            Or premiereL = "é") _
            And i = 0 Then
                resultat = resultat & pronom(6) & vbTab & radical.Text & consTerminaison(i) & vbCrLf
            Else
                resultat = resultat & pronom(i) & vbTab & radical.Text & consTerminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = resultat
        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i > 0 Then
                ' The width of 6 and the offset of 7 must change together with the padding of the
                ' endings.
                Conjugaison.Select(i - 7, 6)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        ' Each ending is padded to five characters, matching Select(i - 6, 5) below.
        Dim consTerminaison() As String = {"vrai ", "vras ", "vra  ", "vrons", "vrez ", "vront"}
        Dim resultat As String
        resultat = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" _
            Or premiereL = "o" Or premiereL = "u" _
            Or premiereL = "é") _
            And i = 0 Then
                resultat = resultat & pronom(6) & vbTab & radical.Text & consTerminaison(i) & vbCrLf
            Else
                resultat = resultat & pronom(i) & vbTab & radical.Text & consTerminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = resultat
        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i > 0 Then
                Conjugaison.Select(i - 6, 5)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop

    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        ' The imperative has only three persons and no pronouns, so there is no elision check. The
        ' loop runs 0 to 2.
        Dim consTerminaison() As String = {"s   ", "vons", "vez "}
        Dim resultat As String
        resultat = ""
        For i = 0 To 2
            resultat = resultat & radical.Text & consTerminaison(i) & vbCrLf
        Next
        Conjugaison.Text = resultat
        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i > 0 Then
                Conjugaison.Select(i - 5, 4)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        ' Each ending is padded to six characters; each accented letter counts as one character.
        Dim consTerminaison() As String = {"vis   ", "vis   ", "vit   ", "vîmes ", "vîtes ", "virent"}
        Dim resultat As String
        resultat = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" _
            Or premiereL = "o" Or premiereL = "u" _
            Or premiereL = "é") _
            And i = 0 Then
                resultat = resultat & pronom(6) & vbTab & radical.Text & consTerminaison(i) & vbCrLf
            Else
                resultat = resultat & pronom(i) & vbTab & radical.Text & consTerminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = resultat
        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i > 0 Then
                Conjugaison.Select(i - 7, 6)
                Conjugaison.SelectionColor = Color.Red
            Else
                Exit Do
            End If
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Each auxiliary form starts with a vowel, so the first person always uses "j'" here and
        ' premiereL is not consulted.
        Dim ConsTemps() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This is a local copy of pronom with index 0 already elided and no seventh entry.
        Dim pronom2() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
        "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        For i = 0 To 5
            resultat = resultat & pronom2(i) & vbTab & ConsTemps(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = resultat
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' This has the same layout as the passé composé handler, with imperfect auxiliary forms.
        Dim ConsTemps() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom2() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
        "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        For i = 0 To 5
            resultat = resultat & pronom2(i) & vbTab & ConsTemps(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = resultat
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The same pattern is used, with past-historic auxiliary forms.
        Dim ConsTemps() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom2() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
        "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        For i = 0 To 5
            resultat = resultat & pronom2(i) & vbTab & ConsTemps(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = resultat
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The same pattern is used, with future auxiliary forms.
        Dim ConsTemps() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom2() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, _
        "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim resultat As String = ""
        For i = 0 To 5
            resultat = resultat & pronom2(i) & vbTab & ConsTemps(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = resultat
    End Sub

    ''' <summary>
    ''' The handler is empty, so clicking radical has no effect.
    ''' </summary>
    Private Sub radical_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last three characters, so "suivre" gives "sui". An infinitive shorter than
        ' three characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is the stem plus "vi", for example "sui" becomes "suivi". The
        ' compound-tense buttons read it from participe.
        participe.Text = radical.Text & "vi"
        ' Reads the first character of the infinitive, which is the value the simple-tense buttons
        ' test for elision.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeSuivre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus. It resets the display to Aconjuguer
        ' only when it has changed since it was last applied, so a verb chosen in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' This repeats the derivation in Verbes_SelectedIndexChanged, and the two must stay
        ' identical so both paths produce the same radical, participe and premiereL.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "vi"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
