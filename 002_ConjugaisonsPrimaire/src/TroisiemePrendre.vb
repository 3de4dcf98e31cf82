''' <summary>
''' Conjugates verbs ending in "endre" in the pattern of "prendre" and shows the result in the
''' Conjugaison box. A verb arrives either from the Verbes list or through Aconjuguer when the form
''' is activated. Both paths fill infinitif, radical, participe and premiereL, which every tense
''' button then reads, so a verb has to be set before a tense is clicked. Simple tenses glue the
''' radical to padded endings and colour each ending red. Compound tenses pair an auxiliary form of
''' avoir with the participle and add no colouring.
''' </summary>
Public Class TroisiemePrendre
#Region "Déclaration des Variables"
    ''' <summary>
    ''' First letter of the infinitive, set by both verb-setting handlers; until then it matches no
    ''' vowel, so "je" is used.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied on activation, so the same value is not reapplied over a verb
    ''' later picked in the list.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' The tabs pad each pronoun so the verb forms line up in one column; index 6 is used only in
    ''' place of index 0.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab} 'pronoms de conjugaison, le dernier "j'" remplace "je" devant une voyelle
#End Region
#Region "indicatif présent"
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Every ending is padded to six characters so the colouring loop can select a fixed width
        ' before each line break, e.g. "pr" + "ends  " gives "prends".
        Dim ending() As String = {"ends  ", "ends  ", "end   ", "enons ", "enez  ", "ennent"} 'terminaisons à l'indicatif présent
        Dim conjug As String = ""
        Dim m As Integer
        For m = 0 To 5
            ' Only the first person singular elides, so the vowel test is paired with m = 0; an
            ' infinitive starting with "a", like "apprendre", yields "j'" instead of "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And m = 0 Then
                'Des exceptions selon les différents temps, que je n'ai pas inclues dans les déclarations pour me reserver plus de marge de manoeuvre
                conjug = conjug & pronom(6) & vbTab & radical.Text & ending(m) & vbCrLf
            Else
                conjug = conjug & pronom(m) & vbTab & radical.Text & ending(m) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug
        ' Starting at 1 makes the first search begin at position 2, and the loop ends when InStr
        ' finds no further line feed.
        Dim quantité As Integer = 1
        While quantité <> 0
            ' Each search begins one past the previous line feed, so each line is visited once, in
            ' order.
            quantité = InStr(quantité + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If quantité = 0 Then
                Exit While
            End If
            ' InStr is 1-based and Select is 0-based: a line feed found at position 20 selects
            ' indexes 13 to 18, the six characters just before the line feed at index 19.
            Conjugaison.Select(quantité - 7, 6) 'selectionner les terminaisons pour changer la couleur
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
#End Region
#Region "indicatif imparfait"
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' The imperfect endings are padded to seven characters, matching the width the colouring
        ' loop selects below.
        Dim ending() As String = {"enais  ", "enais  ", "enait  ", "enions ", "eniez  ", "enaient"} 'terminaison de l'indicatif imparfait
        Dim conjug As String = ""
        Dim m As Integer
        For m = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And m = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & ending(m) & vbCrLf
            Else
                conjug = conjug & pronom(m) & vbTab & radical.Text & ending(m) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug
        Dim quantité As Integer = 1
        While quantité <> 0
            quantité = InStr(quantité + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If quantité = 0 Then
                Exit While
            End If
            ' For a line feed at position p, this selects the seven characters just before it, the
            ' width of "enaient".
            Conjugaison.Select(quantité - 8, 7) 'selectionner les terminaisons pour changer la couleur
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
#End Region
#Region "indicatif futur"
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' The future endings carry the "endr" stem themselves, since the radical has lost the
        ' whole "endre": "pr" + "endrai" gives "prendrai".
        Dim ending() As String = {"endrai ", "endras ", "endra  ", "endrons", "endrez ", "endront"} 'terminaison de l'indicatif futur
        Dim conjug As String = ""
        Dim m As Integer
        For m = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And m = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & ending(m) & vbCrLf
            Else
                conjug = conjug & pronom(m) & vbTab & radical.Text & ending(m) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug
        Dim quantité As Integer = 1
        While quantité <> 0
            quantité = InStr(quantité + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If quantité = 0 Then
                Exit While
            End If
            Conjugaison.Select(quantité - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
#End Region
#Region "impératif"
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Only the three imperative persons exist, each padded to five characters.
        Dim ending() As String = {"ends ", "enons", "enez "} 'les pronoms c'est vraiment pas la peine de les inclure à l'impératif
        Dim conjug As String = ""
        Dim m As Integer
        ' Lines hold just radical plus ending, so the line-feed offsets below depend only on the
        ' five-character endings.
        For m = 0 To 2
            conjug = conjug & radical.Text & ending(m) & vbCrLf
        Next
        Conjugaison.Text = conjug
        Dim quantité As Integer = 1
        While quantité <> 0
            quantité = InStr(quantité + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If quantité = 0 Then
                Exit While
            End If
            ' Five-character selection to match the imperative endings, e.g. "prenez" colours
            ' "enez ".
            Conjugaison.Select(quantité - 6, 5) 'selectionner les terminaisons pour changer la couleur
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
#End Region
#Region "passé simple"
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click

        ' These endings replace "endre" entirely, so "pr" + "is" gives "pris", the same form as
        ' the participle built in the verb-setting handlers.
        Dim ending() As String = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"} 'terminaison au passé simple
        Dim conjug As String = ""
        Dim m As Integer
        For m = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And m = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & ending(m) & vbCrLf
            Else
                conjug = conjug & pronom(m) & vbTab & radical.Text & ending(m) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjug
        Dim quantité As Integer = 1
        While quantité <> 0
            quantité = InStr(quantité + 1, Conjugaison.Text, vbLf, CompareMethod.Binary)
            If quantité = 0 Then
                Exit While
            End If
            ' Same five-character width as the padded passé simple endings.
            Conjugaison.Select(quantité - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
#End Region
#Region "passé composé"
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim avoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "} 'indicatif présent du verbe auxiliaire avoir
        ' Every avoir form in the compound tenses begins with a vowel, so the first person is
        ' always "j'" here and premiereL is not consulted.
        Dim prono() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conjug As String = "" 'le passé composé est déjà tout fait une fois le participe passé saisi
        Dim m As Integer
        For m = 0 To 5
            ' The participle comes from the participe box, so these tenses show whatever it holds,
            ' even a value typed by hand.
            conjug = conjug & prono(m) & vbTab & avoir(m) & participe.Text & vbCrLf 'verbe auxiliare + participe passé
        Next
        Conjugaison.Text = conjug
    End Sub
#End Region
#Region "plus que parfait"
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé, with avoir in the imperfect.
        Dim avoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "} 'pareil le Plus que parfait est tout un passé composé mais à l'imparfait
        Dim prono() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conjug As String = ""
        Dim m As Integer
        For m = 0 To 5
            conjug = conjug & prono(m) & vbTab & avoir(m) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug
    End Sub
#End Region
#Region "passé antérieur"
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The avoir forms are in the passé simple.
        Dim avoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim prono() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conjug As String = "" 'au passé simple
        Dim m As Integer
        For m = 0 To 5
            conjug = conjug & prono(m) & vbTab & avoir(m) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug
    End Sub
#End Region
#Region "futur antérieur"
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' The avoir forms are in the future.
        Dim avoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim prono() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim conjug As String = "" 'au futur
        Dim m As Integer
        For m = 0 To 5
            conjug = conjug & prono(m) & vbTab & avoir(m) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjug
    End Sub
#End Region
#Region "Radical"
    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub
#End Region
#Region "Choix du Verbe"
    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Removing the last five characters drops "endre": "apprendre" (9 letters) gives "appr"
        ' and then "appris"; an item shorter than five characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5) 'supprimer "endre" à la fin de l'infinitif
        participe.Text = radical.Text & "is"
        ' Only the first character is kept, so the vowel test compares single letters.
        premiereL = infinitif.Text.Substring(0, 1) 'première lettre pour savoir si le pronom "je" doit être remplacé par "j'"
    End Sub
#End Region
#Region "Obtenu de l'autre forme"
    ''' <summary>
    ''' This runs every time the form regains focus. It replaces a verb picked in the list with
    ''' Aconjuguer only when it has changed since it was last applied. Aconjuguer needs at least
    ''' five characters, or Substring throws.
    ''' </summary>
    Private Sub TroisiemePrendre_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before applying, so an activation that brings no new value leaves whatever verb
        ' is currently shown.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
        participe.Text = radical.Text & "is"
        ' Kept in step with the infinitive, so the elision test matches the verb that came from
        ' Aconjuguer.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
#End Region
End Class
