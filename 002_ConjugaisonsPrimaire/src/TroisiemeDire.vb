''' <summary>
''' Conjugates verbs built on dire in a Windows Forms window. Choosing a verb in Verbes, or
''' reactivating the form after Aconjuguer has changed, fills infinitif, radical, participe and the
''' shared field premiereL. Each tense button then writes a six-person table into Conjugaison.
''' Simple tenses join a pronoun, the radical and a padded ending, then colour each ending red;
''' compound tenses join a pronoun, an auxiliary form and the participle without colouring. The
''' tense buttons rely on one of the two loaders having run first, because radical, participe and
''' premiereL are only set there.
''' </summary>
Public Class TroisiemeDire
    ''' <summary>
    ''' The pronouns are padded with tabs so the columns line up. The seventh entry, index 6, is the
    ''' elided form that replaces index 0 when the verb starts with a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " _
     & Chr(9), "ils, elles " & Chr(9), "j' " & Chr(9) & Chr(9)}
    ''' <summary>
    ''' Holds the first letter of the infinitive. Both loaders set it, and the simple tenses read it
    ''' to choose between je and j'.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Holds the Aconjuguer value last copied into the form, so each activation can tell whether it
    ''' has changed.
    ''' </summary>
    Dim dernierAconjuguer As String


    Sub New()

        ' Cet appel est requis par le Concepteur Windows Forms.
        InitializeComponent()

    End Sub
   
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim conjugue As String
        Dim i, j As Integer
        Dim finverbe(5) As String
        ' Each ending is padded with spaces to five characters. This lets the colouring loop below
        ' select a fixed width just before each line break.
        finverbe = {"is   ", "is   ", "it   ", "isons", "ites ", "isent"}
        ' Only dire and redire say "vous dites"; the other verbs of the list say "vous interdisez".
        If infinitif.Text <> "dire" And infinitif.Text <> "redire" Then finverbe(4) = "isez "
        conjugue = ""
        For i = 0 To 5
            ' Only the first person singular elides. Only lowercase vowels and é are checked, so
            ' an infinitive starting with a capital or another accented letter keeps je.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(6) & Chr(9) & radical.Text & finverbe(i) & vbCrLf
            Else
                conjugue = conjugue & pronom(i) & Chr(9) & radical.Text & finverbe(i) & vbCrLf
            End If
        Next

        Conjugaison.Text = conjugue
        ' A RichTextBox stores each vbCrLf as a lone line feed. InStr is 1-based, so for a line
        ' ending in isons followed by a line feed at position j, the ending occupies zero-based
        ' positions j-6 to j-2, which Select(j-6, 5) colours. Each search starts just past the
        ' previous line feed, and the loop stops when InStr returns 0.
        j = 1
        Do Until j = 0
            j = InStr(j + 1, Conjugaison.Text, Chr(10))
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim conjugue As String
        Dim i, j As Integer
        Dim finverbe(5) As String
        ' The imparfait endings are padded to seven characters, the length of isaient. That is why
        ' this loop uses Select(j-8, 7).
        finverbe = {"isais  ", "isais  ", "isait  ", "isions ", "isiez  ", "isaient"}
        conjugue = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(6) & Chr(9) & radical.Text & finverbe(i) & vbCrLf
            Else
                conjugue = conjugue & pronom(i) & Chr(9) & radical.Text & finverbe(i) & vbCrLf
            End If

        Next
        Conjugaison.Text = conjugue
        j = 1
        Do Until j = 0
            j = InStr(j + 1, Conjugaison.Text, Chr(10))
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim conjugue As String
        Dim i, j As Integer
        Dim finverbe(5) As String
        ' The futur endings are five characters wide after padding, so the same j-6 selection as
        ' in the present tense applies.
        finverbe = {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        conjugue = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(6) & Chr(9) & radical.Text & finverbe(i) & vbCrLf
            Else
                conjugue = conjugue & pronom(i) & Chr(9) & radical.Text & finverbe(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjugue

        j = 1
        Do Until j = 0
            j = InStr(j + 1, Conjugaison.Text, Chr(10))
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim conjugue As String
        Dim i, j As Integer
        Dim finverbe(2) As String
        ' The imperative has three persons and no pronouns, so each line holds only the radical
        ' and the ending. The vous form sits at index 2 here.
        finverbe = {"is   ", "isons", "ites "}
        If infinitif.Text <> "dire" And infinitif.Text <> "redire" Then finverbe(2) = "isez "
        conjugue = ""
        For i = 0 To 2
            conjugue = conjugue & radical.Text & finverbe(i) & vbCrLf
        Next
        Conjugaison.Text = conjugue

        j = 1
        Do Until j = 0
            j = InStr(j + 1, Conjugaison.Text, Chr(10))
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim conjugue As String
        Dim i, j As Integer
        Dim finverbe(5) As String
        ' The endings îmes and îtes keep their circumflex and are padded to five characters, like
        ' the others.
        finverbe = {"is   ", "is   ", "it   ", "îmes ", "îtes ", "irent"}
        conjugue = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjugue = conjugue & pronom(6) & Chr(9) & radical.Text & finverbe(i) & vbCrLf
            Else
                conjugue = conjugue & pronom(i) & Chr(9) & radical.Text & finverbe(i) & vbCrLf
            End If
        Next
        Conjugaison.Text = conjugue

        j = 1
        Do Until j = 0
            j = InStr(j + 1, Conjugaison.Text, Chr(10))
            If j = 0 Then Exit Do
            Conjugaison.Select(j - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' This local pronom hides the field of the same name. Its first entry is j' because each
        ' auxiliary form in this method starts with a vowel.
        Dim pronom2(5), pronom(5), conjugue As String
        Dim i As Integer
        pronom2 = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        pronom = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " _
         & Chr(9), "ils, elles " & Chr(9)}
        conjugue = ""
        For i = 0 To 5
            ' Each line reads pronoun, tab, auxiliary, participle, for example nous, tab, avons
            ' dit. No ending is coloured in the compound tenses.
            conjugue = conjugue & pronom(i) & Chr(9) & pronom2(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjugue

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim pronom2(5), pronom(5), conjugue As String
        Dim i As Integer
        pronom2 = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        pronom = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " _
         & Chr(9), "ils, elles " & Chr(9)}
        conjugue = ""
        For i = 0 To 5
            conjugue = conjugue & pronom(i) & Chr(9) & pronom2(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjugue
    End Sub
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim pronom2(5), pronom(5), conjugue As String
        Dim i As Integer
        ' The passé antérieur uses the passé simple of avoir as its auxiliary.
        pronom2 = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        pronom = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " _
         & Chr(9), "ils, elles " & Chr(9)}
        conjugue = ""
        For i = 0 To 5
            conjugue = conjugue & pronom(i) & Chr(9) & pronom2(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjugue
    End Sub
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim pronom2(5), pronom(5), conjugue As String
        Dim i As Integer
        ' The futur antérieur uses the futur of avoir as its auxiliary, followed by the same
        ' participle.
        pronom2 = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        pronom = {"j' " & Chr(9) & Chr(9), "tu " & Chr(9) & Chr(9), "il, elle, on ", "nous " & Chr(9), "vous " _
         & Chr(9), "ils, elles " & Chr(9)}
        conjugue = ""
        For i = 0 To 5
            conjugue = conjugue & pronom(i) & Chr(9) & pronom2(i) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = conjugue
    End Sub
    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Dropping the last three letters keeps everything before ire: dire gives d and interdire
        ' gives interd, so participe becomes dit or interdit. An infinitive shorter than three
        ' characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "it"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
    ''' <summary>
    ''' Activated fires each time the form regains focus. It reloads Aconjuguer only when it has
    ''' changed since it was last applied, so a verb chosen in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeDire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The checks below recompute radical, participe and premiereL exactly as
        ' Verbes_SelectedIndexChanged does. Either loader therefore leaves the form ready for any
        ' tense button.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "it"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

End Class
