Public Class TroisiemeAller
    ''' <summary>
    ''' Builds the six present-tense rows of the verb and then colours each conjugated form red, so
    ''' the two passes must run in this order: the text is set first, then it is scanned line by
    ''' line.
    ''' </summary>
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer
        Dim texte As String
        Dim ligne(5), Terminaisons(5) As String
        ' Every form is padded with spaces to six characters, because the colouring loop below
        ' selects a fixed width of six before each line feed.
        Terminaisons(0) = "vais  "
        Terminaisons(1) = "vas   "
        Terminaisons(2) = "va    "
        Terminaisons(3) = "allons"
        Terminaisons(4) = "allez "
        Terminaisons(5) = "vont  "
        ' The pronoun labels carry different numbers of tabs so that the forms that follow line up
        ' in one column.
        ligne(0) = "je " & vbTab & vbTab
        ligne(1) = "tu " & vbTab & vbTab
        ligne(2) = "il, elle, on "
        ligne(3) = "nous " & vbTab
        ligne(4) = "vous " & vbTab
        ligne(5) = "ils, elles " & vbTab
        texte = ""
        For i = 0 To 5
            ' Each row is label, tab, form, then CR LF, so each row ends right after the padded
            ' form.
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte
        ' Starting at 1 makes the first InStr search begin at position 2; the first row starts
        ' with a pronoun, so no line feed is skipped.
        i = 1
        Do While i <> 0
            ' The search reads Conjugaison.Text back rather than texte, because a RichTextBox
            ' keeps only the line feed of each CR LF, and the offsets below count on that. InStr
            ' is 1-based and returns 0 once no line feed is left, which ends the loop after the
            ' last row.
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then Exit Do
            ' For the first row, "je" plus two tabs plus a tab plus "vais  " is 12 characters, so
            ' the line feed is at InStr position 13. Select(6, 6) then covers zero-based
            ' characters 6 to 11, which is exactly the padded form.
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Same pattern as the present, but the forms are padded to eight characters to fit "allaient".
    ''' </summary>
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim texte As String
        Dim ligne(5), Terminaisons(5) As String
        Terminaisons(0) = "allais  "
        Terminaisons(1) = "allais  "
        Terminaisons(2) = "allait  "
        Terminaisons(3) = "allions "
        Terminaisons(4) = "alliez  "
        Terminaisons(5) = "allaient"
        ligne(0) = "j' " & vbTab & vbTab
        ligne(1) = "tu " & vbTab & vbTab
        ligne(2) = "il, elle, on "
        ligne(3) = "nous " & vbTab
        ligne(4) = "vous " & vbTab
        ligne(5) = "ils, elles " & vbTab
        texte = ""
        For i = 0 To 5
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then Exit Do
            ' Eight characters are selected, starting nine before the 1-based position of the line
            ' feed, to match the eight-character padding.
            Conjugaison.Select(i - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Future forms are all padded to five characters ("irons", "iront"), so the selection width
    ''' below is five.
    ''' </summary>
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim texte As String
        Dim ligne(5), Terminaisons(5) As String
        Terminaisons(0) = "irai "
        Terminaisons(1) = "iras "
        Terminaisons(2) = "ira  "
        Terminaisons(3) = "irons"
        Terminaisons(4) = "irez "
        Terminaisons(5) = "iront"
        ligne(0) = "j' " & vbTab & vbTab
        ligne(1) = "tu " & vbTab & vbTab
        ligne(2) = "il, elle, on "
        ligne(3) = "nous " & vbTab
        ligne(4) = "vous " & vbTab
        ligne(5) = "ils, elles " & vbTab
        texte = ""
        For i = 0 To 5
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then Exit Do
            ' Five characters are selected, starting six before the line feed, to match the
            ' five-character padding.
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' The imperative has only three rows and no pronoun labels, so each row is just a space
    ''' followed by a form padded to six characters.
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim texte As String
        Dim ligne(2) As String
        ' With the leading space, " va    " is seven characters and the line feed falls at InStr
        ' position 8. Select(1, 6) therefore skips the space and colours only the form.
        ligne(0) = " va    "
        ligne(1) = " allons"
        ligne(2) = " allez "
        texte = ""
        For i = 0 To 2
            texte = texte & ligne(i) & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Uses the same layout and eight-character width as the imperfect.
    ''' </summary>
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim texte As String
        Dim ligne(5), Terminaisons(5) As String
        ' Accented letters such as â and è are each one character, so "allâmes " and "allèrent"
        ' are still eight characters long and fit Select(i - 9, 8).
        Terminaisons(0) = "allai   "
        Terminaisons(1) = "allas   "
        Terminaisons(2) = "alla    "
        Terminaisons(3) = "allâmes "
        Terminaisons(4) = "allâtes "
        Terminaisons(5) = "allèrent"
        ligne(0) = "j' " & vbTab & vbTab
        ligne(1) = "tu " & vbTab & vbTab
        ligne(2) = "il, elle, on "
        ligne(3) = "nous " & vbTab
        ligne(4) = "vous " & vbTab
        ligne(5) = "ils, elles " & vbTab
        texte = ""
        For i = 0 To 5
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & Chr(13) & Chr(10)
        Next
        Conjugaison.Text = texte
        i = 1
        Do While i <> 0
            i = InStr(i + 1, Conjugaison.Text, Chr(10))
            If i = 0 Then Exit Do
            Conjugaison.Select(i - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    ''' <summary>
    ''' Compound tense: each row is the auxiliary plus the text currently in participe, with an
    ''' agreement ending added. No colouring pass is run for these rows.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' Eight rows instead of six, because "elle" and "elles" are split from "il, on" and "ils"
        ' so they can take a different ending.
        Dim Terminaisons(7) As String
        Dim i As Integer
        Dim texte As String
        Dim ligne(7) As String
        Terminaisons(0) = "suis "
        Terminaisons(1) = "es "
        Terminaisons(2) = "est "
        Terminaisons(3) = "est "
        Terminaisons(4) = "sommes "
        Terminaisons(5) = "êtes "
        Terminaisons(6) = "sont "
        Terminaisons(7) = "sont "
        ligne(0) = "je " & vbTab & vbTab
        ligne(1) = "tu " & vbTab & vbTab
        ligne(2) = "il, on " & vbTab
        ligne(3) = "elle " & vbTab & vbTab
        ligne(4) = "nous " & vbTab
        ligne(5) = "vous " & vbTab
        ligne(6) = "ils " & vbTab & vbTab
        ligne(7) = "elles " & vbTab
        texte = ""
        ' Rows 0 to 2 (je, tu, il/on) use the participle as it stands.
        For i = 0 To 2
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & participe.Text & Chr(13) & Chr(10)
        Next
        ' The "elle" row adds "e". With participe set to "allé", this gives "est allée".
        texte = texte & ligne(3) & vbTab & Terminaisons(3) & participe.Text & "e" & Chr(13) & Chr(10)
        ' Rows 4 to 6 (nous, vous, ils) add "s", for example "sommes allés".
        For i = 4 To 6
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & participe.Text & "s" & Chr(13) & Chr(10)
        Next
        ' The "elles" row adds "es", for example "sont allées". This explicit order of rows is why
        ' ligne and Terminaisons must keep these exact indexes.
        texte = texte & ligne(7) & vbTab & Terminaisons(7) & participe.Text & "es" & Chr(13) & Chr(10)
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Same eight-row agreement layout as PasseCompose, with the auxiliary in the imperfect.
    ''' </summary>
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim Terminaisons(7) As String
        Dim i As Integer
        Dim texte As String
        Dim ligne(7) As String
        Terminaisons(0) = "étais "
        Terminaisons(1) = "étais "
        Terminaisons(2) = "était "
        Terminaisons(3) = "était "
        Terminaisons(4) = "étions "
        Terminaisons(5) = "étiez "
        Terminaisons(6) = "étaient "
        Terminaisons(7) = "étaient "
        ligne(0) = "j' " & vbTab & vbTab
        ligne(1) = "tu " & vbTab & vbTab
        ligne(2) = "il, on " & vbTab
        ligne(3) = "elle " & vbTab & vbTab
        ligne(4) = "nous " & vbTab
        ligne(5) = "vous " & vbTab
        ligne(6) = "ils " & vbTab & vbTab
        ligne(7) = "elles " & vbTab
        texte = ""
        For i = 0 To 2
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & participe.Text & Chr(13) & Chr(10)
        Next
        texte = texte & ligne(3) & vbTab & Terminaisons(3) & participe.Text & "e" & Chr(13) & Chr(10)
        For i = 4 To 6
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & participe.Text & "s" & Chr(13) & Chr(10)
        Next
        texte = texte & ligne(7) & vbTab & Terminaisons(7) & participe.Text & "es" & Chr(13) & Chr(10)
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Same agreement layout, with the auxiliary in the simple past.
    ''' </summary>
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim Terminaisons(7) As String
        Dim i As Integer
        Dim texte As String
        Dim ligne(7) As String
        Terminaisons(0) = "fus  "
        Terminaisons(1) = "fus  "
        Terminaisons(2) = "fut  "
        Terminaisons(3) = "fut  "
        Terminaisons(4) = "fûmes "
        Terminaisons(5) = "fûtes "
        Terminaisons(6) = "furent "
        Terminaisons(7) = "furent "
        ligne(0) = "je " & vbTab & vbTab
        ligne(1) = "tu " & vbTab & vbTab
        ligne(2) = "il, on " & vbTab
        ligne(3) = "elle " & vbTab & vbTab
        ligne(4) = "nous " & vbTab
        ligne(5) = "vous " & vbTab
        ligne(6) = "ils " & vbTab & vbTab
        ligne(7) = "elles " & vbTab
        texte = ""
        For i = 0 To 2
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & participe.Text & Chr(13) & Chr(10)
        Next
        texte = texte & ligne(3) & vbTab & Terminaisons(3) & participe.Text & "e" & Chr(13) & Chr(10)
        For i = 4 To 6
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & participe.Text & "s" & Chr(13) & Chr(10)
        Next
        texte = texte & ligne(7) & vbTab & Terminaisons(7) & participe.Text & "es" & Chr(13) & Chr(10)
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Same agreement layout, with the auxiliary in the future.
    ''' </summary>
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim Terminaisons(7) As String
        Dim i As Integer
        Dim texte As String
        Dim ligne(7) As String
        Terminaisons(0) = "serai "
        Terminaisons(1) = "seras "
        Terminaisons(2) = "sera "
        Terminaisons(3) = "sera "
        Terminaisons(4) = "serons "
        Terminaisons(5) = "serez "
        Terminaisons(6) = "seront "
        Terminaisons(7) = "seront "
        ligne(0) = "je " & vbTab & vbTab
        ligne(1) = "tu " & vbTab & vbTab
        ligne(2) = "il, on " & vbTab
        ligne(3) = "elle " & vbTab & vbTab
        ligne(4) = "nous " & vbTab
        ligne(5) = "vous " & vbTab
        ligne(6) = "ils " & vbTab & vbTab
        ligne(7) = "elles " & vbTab
        texte = ""
        For i = 0 To 2
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & participe.Text & Chr(13) & Chr(10)
        Next
        texte = texte & ligne(3) & vbTab & Terminaisons(3) & participe.Text & "e" & Chr(13) & Chr(10)
        For i = 4 To 6
            texte = texte & ligne(i) & vbTab & Terminaisons(i) & participe.Text & "s" & Chr(13) & Chr(10)
        Next
        texte = texte & ligne(7) & vbTab & Terminaisons(7) & participe.Text & "es" & Chr(13) & Chr(10)
        Conjugaison.Text = texte
    End Sub
    ''' <summary>
    ''' Runs each time the form is activated, so the participle is reset to "allé" before any
    ''' compound-tense button reads participe.Text. The infinitive shown is taken from
    ''' ModuleTroisiemeGroupe.Aconjuguer.
    ''' </summary>
    Private Sub TroisiemeAller_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
        participe.Text = "allé"
    End Sub
End Class
