''' <summary>
''' Builds conjugation tables for French verbs ending in -yer and shows them in the Conjugaison box,
''' one tense per button. A verb can come from the list or from a new preset when the form is
''' activated. Either way, the last three letters are stripped to give radical, the past participle
''' is radical plus "yé", and the first letter is kept in premiereL. The simple-tense handlers add
''' fixed endings to radical and colour each ending red. The compound tenses put an auxiliary form
''' before participe.
''' </summary>
Public Class PremierGroupeYer
    ''' <summary>
    ''' Only checked against a fixed set of lowercase vowels and é, to choose the pronoun for the
    ''' first person singular.
    ''' </summary>
    Dim premiereL As String   'première lettre à conjuguer
    ''' <summary>
    ''' Holds the preset verb that the Activated handler last applied, so activating again with the
    ''' same preset keeps the user's current choice.
    ''' </summary>
    Dim dernierAconjuguer As String   'dernier verbe préréglé appliqué
    ''' <summary>
    ''' Indexes 0 to 5 go from first person singular to third person plural, and index 6 is the
    ''' elided form used instead of index 0. The tabs pad the pronouns so the verb forms line up in
    ''' one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim ind, i As Integer
        Dim conj As String
        ' Endings are padded with spaces to four characters so the highlight loop can colour a
        ' fixed-width window. For "nettoyer", the radical "netto" gives "nettoie", "nettoyons" and
        ' so on.
        Dim termes() As String = {"ie  ", "ies ", "ie  ", "yons", "yez ", "ient"}
        conj = ""
        For i = 0 To 5
            ' Only row 0 can take the elided pronoun, so "employer" gives "j'" followed by
            ' "emploie".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & termes(i) & vbNewLine
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & termes(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = conj
        ind = 1
        ' Visits each line feed in the text. InStr counts from one, so a line feed found at ind is
        ' at zero-based index ind - 1, and the four characters starting at ind - 5 are the padded
        ' ending just before it. Each search starts at ind + 1 to move past the last line feed,
        ' and the loop stops when no line feed is left.
        Do Until ind = 0
            ind = InStr(ind + 1, Conjugaison.Text, Chr(10), CompareMethod.Binary)
            If ind = 0 Then Exit Do
            Conjugaison.Select((ind - 5), 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim ind, i As Integer
        Dim conj As String
        ' These endings are padded to six characters to match the six-character window in the
        ' highlight loop below.
        Dim termes() As String = {"yais  ", "yais  ", "yait  ", "yions ", "yiez  ", "yaient"}
        conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & termes(i) & vbNewLine
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & termes(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = conj
        ind = 1
        Do Until ind = 0
            ind = InStr(ind + 1, Conjugaison.Text, Chr(10), CompareMethod.Binary)
            If ind = 0 Then Exit Do
            Conjugaison.Select((ind - 7), 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim ind, i As Integer
        Dim conj As String
        Dim radical2 As String
        Dim termes() As String = {"errai ", "erras ", "erra  ", "errons", "errez ", "erront"}
        Dim termes1() As String = {"ierai ", "ieras ", "iera  ", "ierons", "ierez ", "ieront"}
        conj = ""
        ' For these two verbs the future stem drops the last letter of the radical, so "envo"
        ' becomes "env" and takes "errai" to give "enverrai". Every other verb keeps its radical
        ' and takes "ierai", as in "nettoierai".
        If radical.Text = "envo" Or radical.Text = "renvo" Then 'cas particulier
            radical2 = radical.Text.Substring(0, radical.Text.Length - 1)
            For i = 0 To 5
                If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                    conj = conj & pronom(6) & vbTab & radical2 & termes(i) & vbNewLine
                Else
                    conj = conj & pronom(i) & vbTab & radical2 & termes(i) & vbNewLine
                End If
            Next
        Else
            For i = 0 To 5
                If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                    conj = conj & pronom(6) & vbTab & radical.Text & termes1(i) & vbNewLine
                Else
                    conj = conj & pronom(i) & vbTab & radical.Text & termes1(i) & vbNewLine
                End If
            Next
        End If
        Conjugaison.Text = conj
        ind = 1
        Do Until ind = 0
            ind = InStr(ind + 1, Conjugaison.Text, Chr(10), CompareMethod.Binary)
            If ind = 0 Then Exit Do
            Conjugaison.Select((ind - 7), 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim ind, i As Integer
        Dim conj As String
        ' Only the three imperative persons are built, with no pronouns, so each line holds just
        ' the verb form.
        Dim termes() As String = {"ie  ", "yons", "yez "}
        conj = ""
        For i = 0 To 2
            conj = conj & radical.Text & termes(i) & vbNewLine
        Next
        Conjugaison.Text = conj
        ind = 1
        Do Until ind = 0
            ind = InStr(ind + 1, Conjugaison.Text, Chr(10), CompareMethod.Binary)
            If ind = 0 Then Exit Do
            Conjugaison.Select((ind - 5), 4)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim ind, i As Integer
        Dim conj As String
        ' Padded to six characters like the imperfect, so the same window colours the full ending,
        ' including "yèrent".
        Dim termes() As String = {"yai   ", "yas   ", "ya    ", "yâmes ", "yâtes ", "yèrent"}
        conj = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conj = conj & pronom(6) & vbTab & radical.Text & termes(i) & vbNewLine
            Else
                conj = conj & pronom(i) & vbTab & radical.Text & termes(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = conj
        ind = 1
        Do Until ind = 0
            ind = InStr(ind + 1, Conjugaison.Text, Chr(10), CompareMethod.Binary)
            If ind = 0 Then Exit Do
            Conjugaison.Select((ind - 7), 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' The compound tenses build each line from an auxiliary form and the participle and colour
        ' nothing. Their own pronoun list starts with "j'" because every first-person auxiliary
        ' used here begins with a vowel.
        Dim i As Integer
        Dim conj As String
        Dim avoirPresent() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        conj = ""
        For i = 0 To 5
            conj = conj & pronoms(i) & vbTab & avoirPresent(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = conj
    End Sub
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim i As Integer
        Dim conj As String
        Dim avoirPresent() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        conj = ""
        For i = 0 To 5
            conj = conj & pronoms(i) & vbTab & avoirPresent(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = conj
    End Sub
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim i As Integer
        Dim conj As String
        Dim avoirPresent() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        conj = ""
        For i = 0 To 5
            conj = conj & pronoms(i) & vbTab & avoirPresent(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = conj
    End Sub
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim i As Integer
        Dim conj As String
        Dim avoirPresent() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronoms() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        conj = ""
        For i = 0 To 5
            conj = conj & pronoms(i) & vbTab & avoirPresent(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = conj
    End Sub
    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' The list entry is trimmed of spaces. The radical is the infinitive without its last
        ' three letters, so the entry needs at least three characters or Substring throws. For
        ' example, "nettoyer" gives radical "netto" and participle "nettoyé".
        infinitif.Text = Verbes.SelectedItem.ToString.Trim(" ")
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "yé"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
    Private Sub PremierGroupeYer_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This repeats the derivation in Verbes_SelectedIndexChanged whenever the preset verb has
        ' changed since the last activation, so both handlers must stay in step.
        If AconjuguerG1 = dernierAconjuguer Then Exit Sub
        ' The preset is recorded before the derivation, so it is applied only once however many
        ' times the form is activated.
        dernierAconjuguer = AconjuguerG1
        infinitif.Text = AconjuguerG1
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "yé"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
