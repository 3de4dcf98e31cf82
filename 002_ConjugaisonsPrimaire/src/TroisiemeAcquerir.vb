''' <summary>
''' Builds a conjugation table for a verb whose infinitive comes from the Verbes list or from the
''' shared Aconjuguer value, and writes it into Conjugaison, one tense per button.
''' Verbes_SelectedIndexChanged and the Activated handler both derive the radical, the participle
''' and premiereL from the infinitive, and every tense handler reads them. Simple tenses append
''' padded endings to the radical and then colour each ending red. Compound tenses put an auxiliary
''' form before the participle and are not coloured. A tense button gives a meaningful table only
''' after one of those two handlers has filled radical and participe.
''' </summary>
Public Class TroisiemeAcquerir
    ''' <summary>
    ''' First letter of the infinitive. A vowel or é here makes the first-person row use the elided
    ''' pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied by the Activated handler, compared on each activation to skip
    ''' a reload.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order. Index 6 is the elided first person, used only
    ''' in place of index 0.
    ''' </summary>
    Dim pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"} 'tableau contenant les pronoms personnels


    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        Dim i As Integer
        Dim texte As String
        ' Every ending is padded to six characters, so the highlighting loop below can select the
        ' same width on every line.
        Dim terminaison() As String = {"iers  ", "iers  ", "iert  ", "érons ", "érez  ", "ièrent"}

        texte = ""
        i = 0

        Do

            ' Only the first row (i = 0) can switch to pronom(6); the other persons always take
            ' pronom(i).
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then

                ' For "acquérir", premiereL is "a", so the first row starts with "j' " instead of
                ' "je".
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else

                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf

            End If

            i = i + 1
        Loop Until i > 5


        Conjugaison.Text = texte

        i = 1
        ' Walks the line breaks: each InStr call starts one past the previous hit, and InStr
        ' returns 0 once none remains.
        Do While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            ' The offsets assume each line in the control's text ends in a single line-feed. The
            ' 1-based position i of that line-feed is zero-based index i - 1, so a six-character
            ' ending starts at i - 7.
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red

        Loop

    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click

        Dim i As Integer
        Dim texte As String
        ' Endings are padded to seven characters, matching Select(i - 8, 7) below.
        Dim terminaison() As String = {"érais  ", "érais  ", "érait  ", "érions ", "ériez  ", "éraient"}

        texte = ""
        i = 0

        Do

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then

                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else

                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf

            End If

            i = i + 1
        Loop Until i > 5


        Conjugaison.Text = texte

        i = 1
        Do While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red

        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        Dim i As Integer
        Dim texte As String
        ' Six-character padded endings, matching Select(i - 7, 6) below.
        Dim terminaison() As String = {"errai ", "erras ", "erra  ", "errons", "errez ", "erront"}

        texte = ""
        i = 0

        Do

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then

                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else

                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf

            End If

            i = i + 1
        Loop Until i > 5


        Conjugaison.Text = texte

        i = 1
        Do While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red

        Loop

    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click

        Dim i As Integer
        Dim texte As String
        ' The imperative lists only tu, nous and vous, with no pronoun. That gives three rows of
        ' five-character endings, hence the i > 2 stop and Select(i - 6, 5).
        Dim terminaison() As String = {"iers ", "érons", "érez "}

        texte = ""
        i = 0

        Do

            texte = texte & radical.Text & terminaison(i) & vbCrLf
            i = i + 1

        Loop Until i > 2


        Conjugaison.Text = texte

        i = 1
        Do While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red

        Loop

    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click

        Dim i As Integer
        Dim texte As String
        ' Five-character endings, matching Select(i - 6, 5) below.
        Dim terminaison() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}

        texte = ""
        i = 0

        Do

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then

                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(i) & vbCrLf

            Else

                texte = texte & pronom(i) & vbTab & radical.Text & terminaison(i) & vbCrLf

            End If

            i = i + 1
        Loop Until i > 5


        Conjugaison.Text = texte

        i = 1
        Do While i <> 0

            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red

        Loop

    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click

        Dim terminaison() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' This local array hides the field, so the first row always reads "j' ", since each
        ' auxiliary form here starts with a vowel.
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim i As Integer
        Dim texte As String

        texte = ""
        i = 0

        Do
            ' The auxiliary form comes before participe.Text, and no highlighting pass follows for
            ' compound tenses.
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i > 5

        Conjugaison.Text = texte

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click

        Dim terminaison() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim i As Integer
        Dim texte As String

        texte = ""
        i = 0

        Do
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i > 5

        Conjugaison.Text = texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click

        ' These are the passé simple forms of avoir, placed before the participle to form the past
        ' anterior.
        Dim terminaison() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim i As Integer
        Dim texte As String

        texte = ""
        i = 0

        Do
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click

        ' These are the future forms of avoir, giving the future perfect with the participle.
        Dim terminaison() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim i As Integer
        Dim texte As String

        texte = ""
        i = 0

        Do
            texte = texte & pronom(i) & vbTab & terminaison(i) & participe.Text & vbCrLf
            i = i + 1
        Loop Until i > 5
        Conjugaison.Text = texte
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the last four characters of the infinitive. "acquérir" (eight letters) gives
        ' radical "acqu", and the present ending "iers" then yields "acquiers". An infinitive
        ' shorter than four characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, (Len(infinitif.Text) - 4))
        ' The participle is the radical plus "is", so "acqu" gives "acquis".
        participe.Text = radical.Text & "i" & "s"
        ' Taken from the infinitive, not the radical, although both share their first letter
        ' whenever the radical is not empty.
        premiereL = infinitif.Text.Substring(0, 1)  'permet de déterminer l'élision du pronom "je" à certains temps
    End Sub

    Private Sub TroisiemeAcquerir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus. It resets the labels from Aconjuguer
        ' only when it has changed since it was last applied, so a verb picked in Verbes is kept.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the labels are rewritten, so the next activation with the same value
        ' exits early.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged. The two must stay in step, or the
        ' tables would differ depending on where the verb came from.
        radical.Text = infinitif.Text.Substring(0, (Len(infinitif.Text) - 4))
        participe.Text = radical.Text & "i" & "s"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
