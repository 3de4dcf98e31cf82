' Builds conjugation tables for verbs whose infinitive ends in a shared four-letter tail, writing
' them into the Conjugaison box. Picking a verb in Verbes, or activating the window with a new
' Aconjuguer value, sets radical, participe and premiereL. Each tense button then reads that
' shared state, so a verb must be loaded before a tense is clicked. Simple tenses join a padded
' ending to the radical and color each ending red. Compound tenses put an auxiliary form before
' the participle and color nothing.
Option Explicit On
Public Class TroisiemeVivre
    ''' <summary>
    ''' First character of the infinitive, read by the simple-tense handlers to choose the elided
    ''' pronoun; until a verb is loaded it is Nothing, the vowel test fails and "je" is used.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value copied into the labels, compared on each activation.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Tabs pad each pronoun so the verb forms line up in one column. Index 6 is the elided form,
    ''' used instead of index 0 when the verb starts with a vowel or é; the loops only step through
    ''' indices 0 to 5.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Each ending is padded with spaces to five characters, and the coloring loop below
        ' depends on that fixed width. With radical "surv", row 3 gives "survivons".
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "ivons", "ivez ", "ivent"}
        Dim verbe As String
        Dim compteur_terminaison As Integer
        compteur_terminaison = 0
        verbe = ""
        Do Until compteur_terminaison > 5
            ' Only the first row can elide, so index 0 is swapped for pronom(6); the check is
            ' case-sensitive.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur_terminaison = 0 Then
                verbe = verbe & pronom(6) & vbTab & radical.Text & terminaison(compteur_terminaison) & vbCrLf
            Else
                verbe = verbe & pronom(compteur_terminaison) & vbTab & radical.Text & terminaison(compteur_terminaison) & vbCrLf
            End If
            compteur_terminaison = compteur_terminaison + 1
        Loop
        Conjugaison.Text = verbe
        ' Starting at 1 makes the first InStr search begin at position 2. Each pass finds the next
        ' line feed at 1-based position p, and Select(p - 6, 5) takes the 0-based span p - 6 to p
        ' - 2, the five characters just before it. That span is the fixed-width ending once the
        ' box stores each line break as a single line feed. When no line feed remains, InStr
        ' returns 0 and the loop stops.
        compteur_terminaison = 1
        Do Until compteur_terminaison = 0 'Permet d'afficher en rouge les terminaisons, tant que c'est pas le dernier "\n", sinon sort
            compteur_terminaison = InStr(compteur_terminaison + 1, Conjugaison.Text, Chr(10))
            If compteur_terminaison = 0 Then Exit Do
            Conjugaison.Select(compteur_terminaison - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Endings are padded to seven characters, so the coloring below selects 7 characters
        ' starting 8 before each line feed.
        Dim terminaison() As String = {"ivais  ", "ivais  ", "ivait  ", "ivions ", "iviez  ", "ivaient"}
        Dim verbe As String
        Dim compteur_terminaison As Integer
        compteur_terminaison = 0
        verbe = ""
        Do Until compteur_terminaison > 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur_terminaison = 0 Then
                verbe = verbe & pronom(6) & vbTab & radical.Text & terminaison(compteur_terminaison) & vbCrLf
            Else
                verbe = verbe & pronom(compteur_terminaison) & vbTab & radical.Text & terminaison(compteur_terminaison) & vbCrLf
            End If
            compteur_terminaison = compteur_terminaison + 1
        Loop
        Conjugaison.Text = verbe
        compteur_terminaison = 1
        Do Until compteur_terminaison = 0 'Permet d'afficher en rouge les terminaisons, tant que c'est pas le dernier "\n", sinon sort
            compteur_terminaison = InStr(compteur_terminaison + 1, Conjugaison.Text, Chr(10))
            If compteur_terminaison = 0 Then Exit Do
            Conjugaison.Select(compteur_terminaison - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Endings are padded to six characters, matching Select(p - 7, 6) below.
        Dim terminaison() As String = {"ivrai ", "ivras ", "ivra  ", "ivrons", "ivrez ", "ivront"}
        Dim verbe As String
        Dim compteur_terminaison As Integer
        compteur_terminaison = 0
        verbe = ""
        Do Until compteur_terminaison > 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur_terminaison = 0 Then
                verbe = verbe & pronom(6) & vbTab & radical.Text & terminaison(compteur_terminaison) & vbCrLf
            Else
                verbe = verbe & pronom(compteur_terminaison) & vbTab & radical.Text & terminaison(compteur_terminaison) & vbCrLf
            End If
            compteur_terminaison = compteur_terminaison + 1
        Loop
        Conjugaison.Text = verbe
        compteur_terminaison = 1
        Do Until compteur_terminaison = 0 'Permet d'afficher en rouge les terminaisons, tant que c'est pas le dernier "\n", sinon sort
            compteur_terminaison = InStr(compteur_terminaison + 1, Conjugaison.Text, Chr(10))
            If compteur_terminaison = 0 Then Exit Do
            Conjugaison.Select(compteur_terminaison - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Only three persons exist here, so the loop stops after index 2 and no pronoun is
        ' written. The endings keep the five-character width that the coloring relies on.
        Dim terminaison() As String = {"is   ", "ivons", "ivez "}
        Dim verbe As String
        Dim compteur_terminaison As Integer
        compteur_terminaison = 0
        verbe = ""
        Do Until compteur_terminaison > 2
            verbe = verbe & radical.Text & terminaison(compteur_terminaison) & vbCrLf
            compteur_terminaison = compteur_terminaison + 1
        Loop
        Conjugaison.Text = verbe
        compteur_terminaison = 1
        Do Until compteur_terminaison = 0 'Permet d'afficher en rouge les terminaisons, tant que c'est pas le dernier "\n", sinon sort
            compteur_terminaison = InStr(compteur_terminaison + 1, Conjugaison.Text, Chr(10))
            If compteur_terminaison = 0 Then Exit Do
            Conjugaison.Select(compteur_terminaison - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' These endings begin with "écu", so the radical alone is the stem: "vivre" gives radical
        ' "v" and row 0 gives "vécus". The seven-character width matches Select(p - 8, 7).
        Dim terminaison() As String = {"écus   ", "écus   ", "écut   ", "écûmes ", "écûtes ", "écurent"}
        Dim verbe As String, raaad As String
        Dim compteur_terminaison As Integer
        raaad = radical.Text.Substring(0, Len(radical.Text) - 1)
        verbe = ""
        compteur_terminaison = 0
        Do Until compteur_terminaison > 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And compteur_terminaison = 0 Then
                verbe = verbe & pronom(6) & vbTab & radical.Text & terminaison(compteur_terminaison) & vbCrLf
            Else
                verbe = verbe & pronom(compteur_terminaison) & vbTab & radical.Text & terminaison(compteur_terminaison) & vbCrLf
            End If
            compteur_terminaison = compteur_terminaison + 1
        Loop
        Conjugaison.Text = verbe
        compteur_terminaison = 1
        Do Until compteur_terminaison = 0 'Permet d'afficher en rouge les terminaisons, tant que c'est pas le dernier "\n", sinon sort
            compteur_terminaison = InStr(compteur_terminaison + 1, Conjugaison.Text, Chr(10))
            If compteur_terminaison = 0 Then Exit Do
            Conjugaison.Select(compteur_terminaison - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' A fixed form of avoir goes before participe.Text. Nothing is colored, so the whole text
        ' keeps the box's default color.
        Dim verb() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field and always starts with "j' ", because every auxiliary
        ' form used by the compound tenses begins with a vowel; premiereL is not read.
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe As String
        Dim compteur_verbe As Integer
        verbe = ""
        compteur_verbe = 0
        Do Until compteur_verbe > 5
            ' With participe "vécu", row 0 reads "j'", the tabs, then "ai vécu".
            verbe = verbe & pronom(compteur_verbe) & vbTab & verb(compteur_verbe) & participe.Text & vbCrLf
            compteur_verbe = compteur_verbe + 1
        Loop
        Conjugaison.Text = verbe
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same layout as PasseCompose, with the imperfect of the auxiliary.
        Dim verb() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe As String
        Dim compteur_verbe As Integer
        verbe = ""
        compteur_verbe = 0
        Do Until compteur_verbe > 5
            verbe = verbe & pronom(compteur_verbe) & vbTab & verb(compteur_verbe) & participe.Text & vbCrLf
            compteur_verbe = compteur_verbe + 1
        Loop
        Conjugaison.Text = verbe
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Same layout, with the passé simple of the auxiliary.
        Dim verb() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe As String
        Dim compteur_verbe As Integer
        verbe = ""
        compteur_verbe = 0
        Do Until compteur_verbe > 5
            verbe = verbe & pronom(compteur_verbe) & vbTab & verb(compteur_verbe) & participe.Text & vbCrLf
            compteur_verbe = compteur_verbe + 1
        Loop
        Conjugaison.Text = verbe
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Same layout, with the future of the auxiliary.
        Dim verb() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim verbe As String
        Dim compteur_verbe As Integer
        verbe = ""
        compteur_verbe = 0
        Do Until compteur_verbe > 5
            verbe = verbe & pronom(compteur_verbe) & vbTab & verb(compteur_verbe) & participe.Text & vbCrLf
            compteur_verbe = compteur_verbe + 1
        Loop
        Conjugaison.Text = verbe
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Assumes an item is selected and its text has at least four characters, because the
        ' radical drops the last four. For example "vivre" gives radical "v" and participe "vécu".
        infinitif.Text = Verbes.SelectedItem.ToString
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "écu"
        ' Kept for the simple-tense handlers, which compare it case-sensitively against a, e, i,
        ' o, u and é.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub


    Private Sub TroisiemeVivre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated runs every time the window regains focus, not only the first time. So the
        ' labels are reset to Aconjuguer only when it differs from the value last applied.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the labels change, so a later activation with the same value exits at
        ' the check above.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as Verbes_SelectedIndexChanged, so either path leaves radical, participe
        ' and premiereL in step with the infinitive.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "écu"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
