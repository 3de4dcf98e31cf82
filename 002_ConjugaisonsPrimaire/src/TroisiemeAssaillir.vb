''' <summary>
''' Builds conjugation tables for one verb in a rich text box named Conjugaison, one tense per
''' button. Verbes_SelectedIndexChanged and the Activated handler both fill infinitif, radical,
''' participe and premiereL, so one of them must run before any tense button. Simple tenses join a
''' pronoun, the radical and a padded ending, then color each ending red. Compound tenses join a
''' pronoun, an avoir auxiliary and the participle, with no coloring.
''' </summary>
Public Class TroisiemeAssaillir
    ''' <summary>
    ''' First character of the infinitive, compared against lowercase vowels and "é" to choose the
    ''' elided "j'".
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last value of ModuleTroisiemeGroupe.Aconjuguer applied, so a repeat activation with the same
    ''' value changes nothing.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indices 0 to 5 follow person order, and index 6 is the elided first person. The tab padding
    ''' varies so the columns line up.
    ''' </summary>
    Dim pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer
        Dim sResult As String
        ' Each ending is padded to three characters so the fixed-width selection below covers all
        ' of it, for example "e  " for je.
        Dim terminaisons() As String = {"e  ", "es ", "e  ", "ons", "ez ", "ent"}

        sResult = ""
        For i = 0 To 5
            ' The elision applies only to i = 0 and only for a lowercase vowel or "é", so an
            ' infinitive typed with a capital letter keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                sResult = sResult & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                sResult = sResult & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = sResult

        ' Walks each line feed with InStr, which is 1-based, starting from 1 so the search begins
        ' at character 2. The loop stops when InStr returns 0 after the last line.
        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit Do
            End If
            ' Select is 0-based. If InStr returns 12, the line feed is at index 11 and Select(8,
            ' 3) colors the three ending characters just before it. This holds when each line
            ' break is kept in the box as a lone line feed.
            Conjugaison.Select(i - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim sResult As String
        ' These endings are padded to five characters, which matches Select(i - 6, 5) below.
        Dim terminaisons() As String = {"ais  ", "ais  ", "ait  ", "ions ", "iez  ", "aient"}

        sResult = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                sResult = sResult & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                sResult = sResult & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = sResult

        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit Do
            End If
            ' The five-character selection stops right before the line feed, covering the whole
            ' padded ending.
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim sResult As String
        ' The "ir" of the infinitive is carried in the endings, so a radical "assaill" gives
        ' "assaillirai".
        Dim terminaisons() As String = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}

        sResult = ""

        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                sResult = sResult & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                sResult = sResult & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = sResult

        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit Do
            End If
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop


    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim sResult As String
        ' Only the tu, nous and vous forms, in that order, with the same three-character width as
        ' the present.
        Dim terminaisons() As String = {"e  ", "ons", "ez "}
        sResult = ""
        For i = 0 To 2
            ' Imperative lines have no pronoun, so the first-letter elision does not apply.
            sResult = sResult & radical.Text & terminaisons(i) & vbCrLf
        Next i
        Conjugaison.Text = sResult

        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit Do
            End If
            Conjugaison.Select(i - 4, 3)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim sResult As String
        ' Endings are padded to five characters, the width of "irent", for the shared highlighting
        ' loop.
        Dim terminaisons() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}

        sResult = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                sResult = sResult & pronom(6) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            Else
                sResult = sResult & pronom(i) & vbTab & radical.Text & terminaisons(i) & vbCrLf
            End If
        Next i
        Conjugaison.Text = sResult

        i = 1
        Do Until i = 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            If i = 0 Then
                Exit Do
            End If
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Each line is the avoir auxiliary followed by participe.Text. These compound tenses skip
        ' the red highlighting.
        Dim terminaisons() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The first person is always "j'" because every auxiliary form in these tables starts with
        ' a vowel.
        Dim pronomCompose() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim i As Integer

        Dim sResult As String
        sResult = ""
        For i = 0 To 5
            sResult = sResult & pronomCompose(i) & vbTab & terminaisons(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = sResult


    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim terminaisons() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronomCompose() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim i As Integer

        Dim sResult As String
        sResult = ""
        For i = 0 To 5
            sResult = sResult & pronomCompose(i) & vbTab & terminaisons(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = sResult

    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim terminaisons() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronomCompose() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim i As Integer

        Dim sResult As String
        sResult = ""
        For i = 0 To 5
            sResult = sResult & pronomCompose(i) & vbTab & terminaisons(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = sResult

    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim terminaisons() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronomCompose() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim i As Integer

        Dim sResult As String
        sResult = ""
        For i = 0 To 5
            sResult = sResult & pronomCompose(i) & vbTab & terminaisons(i) & participe.Text & vbCrLf
        Next i
        Conjugaison.Text = sResult
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Removes the last two letters, so "assaillir" gives "assaill". An item shorter than two
        ' characters makes Substring raise an error.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        ' Participle is the radical plus "i", for example "assailli".
        participe.Text = radical.Text & "i"
        ' Substring(0, 1) also needs a non-empty infinitive.
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    ''' <summary>
    ''' Activated fires each time the window regains focus. It reloads Aconjuguer only when it has
    ''' changed since it was last applied, so a verb picked in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeAssaillir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        ' Same derivation as the Verbes handler, so the two must be changed together.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "i"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

End Class
