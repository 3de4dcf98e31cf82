''' <summary>
''' Shows French conjugation tables in the Conjugaison rich text box for a verb whose infinitive
''' comes either from ModuleTroisiemeGroupe.Aconjuguer when the window is activated or from the
''' Verbes list. Both entry points fill infinitif, radical and participe and store the first letter
''' in premiereL, so a tense button gives meaningful output only after one of them has run. Simple
''' tenses join a pronoun, the radical and a fixed-width ending, then colour each ending red.
''' Compound tenses join a pronoun, an auxiliary form and the participle, with no colouring.
''' </summary>
Public Class TroisiemeMoudre
    ''' <summary>
    ''' First character of the infinitive, set by both verb-loading handlers. The simple-tense
    ''' handlers read it to decide whether the first person elides to "j' ". While it is still
    ''' Nothing, no elision happens.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer that was applied to the labels. The Activated
    ''' handler compares against it.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Index 6 holds the elided "j' ", which is used only in place of index 0. The tab padding
    ''' differs per pronoun so that the verb column lines up in the text box.
    ''' </summary>
    Private pronom() As String = {"je " & vbTab & vbTab,
            "tu " & vbTab & vbTab,
            "il, elle, on ",
            "nous " & vbTab,
            "vous " & vbTab,
            "ils, elles " & vbTab,
            "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Each tense's endings are padded with spaces to one width, here 4, so the highlighting
        ' loop can select a fixed number of characters per line. For example, "moudre" gives
        ' radical "mou" and lines "mouds", "moud", "moulons", "moulez", "moulent".
        Dim terminaison() As String = {"ds  ", "ds  ", "d   ", "lons", "lez ", "lent"}
        Dim i As Integer
        Dim L As String = ""


        For i = 0 To 5
            ' Elision applies only to the first line and only for lowercase a, e, i, o, u or é.
            ' Any other first letter, including uppercase, keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                L = L & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                L = L & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = L
        Dim a As Integer
        a = 1
        ' InStr searches from position a + 1, so each pass finds the next line feed after the
        ' previous one. When it returns 0, the loop leaves before calling Select, which would
        ' otherwise get a negative start.
        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit While
            ' InStr is 1-based, so index a - 1 is the line feed, and Select(a - 5, 4) covers the
            ' four characters before it. Those four characters are the padded ending written by
            ' the loop above.
            Conjugaison.Select(a - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim terminaison() As String = {"lais  ", "lais  ", "lait  ", "lions ", "liez  ", "laient"}
        Dim i As Integer
        Dim L As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                L = L & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                L = L & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = L

        Dim a As Integer
        a = 1

        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit While
            ' These endings are padded to 6 characters, so the selection starts 7 before the
            ' 1-based line-feed position.
            Conjugaison.Select(a - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim terminaison() As String = {"drai ", "dras ", "dra  ", "drons", "drez ", "dront"}
        Dim i As Integer
        Dim L As String = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                L = L & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                L = L & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = L

        Dim a As Integer
        a = 1

        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit While
            ' These endings are padded to 5 characters, so the width and offset here differ from
            ' the present and imparfait.
            Conjugaison.Select(a - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' The imperative has only three persons and no pronouns, so its lines start directly with
        ' the radical. The endings still share the 4-character width used in the highlight below.
        Dim terminaison() As String = {"ds  ", "lons", "lez "}
        Dim i As Integer
        Dim L As String = ""
        For i = 0 To 2
            L = L & radical.Text & terminaison(i) & vbCrLf
        Next
        Conjugaison.Text = L

        Dim a As Integer
        a = 1

        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit While
            Conjugaison.Select(a - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim terminaison() As String = {"lus   ", "lus   ", "lut   ", "lûmes ", "lûtes ", "lurent"}
        Dim i As Integer
        Dim L As String = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                L = L & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf
            Else
                L = L & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = L

        Dim a As Integer
        a = 1

        While a <> 0
            a = InStr(a + 1, Conjugaison.Text, vbLf)
            If a = 0 Then Exit While
            Conjugaison.Select(a - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The first entry is always the elided "j' " because every auxiliary form in these
        ' compound tenses begins with a vowel.
        Dim pronom2() As String = {"j' " & vbTab & vbTab,
            "tu " & vbTab & vbTab,
            "il, elle, on ",
            "nous " & vbTab,
            "vous " & vbTab,
            "ils, elles " & vbTab}
        Dim i As Integer
        Dim L As String = ""
        For i = 0 To 5
            ' No highlighting pass follows, so the text keeps the default colour. Any red from an
            ' earlier simple tense goes away because Text is replaced.
            L = L & pronom2(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = L
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim L As String = ""
        Dim pronom2() As String = {"j' " & vbTab & vbTab,
            "tu " & vbTab & vbTab,
            "il, elle, on ",
            "nous " & vbTab,
            "vous " & vbTab,
            "ils, elles " & vbTab}
        Dim i As Integer
        For i = 0 To 5
            L = L & pronom2(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = L
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim L As String = ""
        Dim pronom2() As String = {"j' " & vbTab & vbTab,
            "tu " & vbTab & vbTab,
            "il, elle, on ",
            "nous " & vbTab,
            "vous " & vbTab,
            "ils, elles " & vbTab}
        Dim i As Integer
        For i = 0 To 5
            L = L & pronom2(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = L
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim L As String = ""
        Dim pronom2() As String = {"j' " & vbTab & vbTab,
            "tu " & vbTab & vbTab,
            "il, elle, on ",
            "nous " & vbTab,
            "vous " & vbTab,
            "ils, elles " & vbTab}
        Dim i As Integer
        For i = 0 To 5
            L = L & pronom2(i) & vbTab & auxiliaire(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = L
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The radical is the infinitive minus its last three characters, for example "moudre"
        ' becomes "mou". An item shorter than three characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is built as radical plus "lu", for example "moulu". The compound-tense
        ' handlers read it back from the label.
        participe.Text = radical.Text & "lu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs each time the window is activated. The labels are reset from
    ''' ModuleTroisiemeGroupe.Aconjuguer only when it has changed since it was last applied, so a
    ''' verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeMoudre_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Returning early keeps whatever verb was chosen in Verbes since the last change to
        ' Aconjuguer.
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' This derivation matches Verbes_SelectedIndexChanged step by step, so a change to one
        ' should be mirrored in the other.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "lu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
