''' <summary>
''' Shows the conjugation of a regular second-group verb whose infinitive is read from AconjuguerG2.
''' The infinitive is read each time the form is activated, where the radical, participle and first
''' letter are derived and kept in controls and fields. Each simple-tense button joins a pronoun, a
''' tab, the radical and a fixed-width ending for each person into Conjugaison. It then colours
''' every ending red by locating line breaks. Each compound-tense button pairs the matching form of
''' avoir with the participle and applies no colouring. The constructor must fill pronom before any
''' button handler indexes it.
''' </summary>
Public Class DeuxiemeGroupeN
    ''' <summary>
    ''' premiereL holds the infinitive's first character, set on activation, and decides elision.
    ''' pronom holds seven padded pronouns, with index 6 being the elided "j'" form.
    ''' </summary>
    Dim premiereL, pronom() As String

    ''' <summary>
    ''' Builds the present tense for all six persons, then colours each six-character ending.
    ''' </summary>
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim terminaison(5) As String
        Dim texte As String
        Dim indice As Integer
        ' Endings are padded with spaces to one width (6 here), so a fixed-length selection before
        ' each line break covers the ending exactly.
        terminaison(0) = "is    " : terminaison(1) = "is    " : terminaison(2) = "it    " : terminaison(3) = "issons" : terminaison(4) = "issez " : terminaison(5) = "issent"
        texte = ""
        indice = 0
        Do
            ' Only the first person (indice 0) elides, and only for a lowercase a, e, i, o, u or
            ' é. An uppercase vowel or any other letter keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And indice = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(indice) & vbCrLf
            Else
                texte = texte & pronom(indice) & vbTab & radical.Text & terminaison(indice) & vbCrLf
            End If
            indice = indice + 1
        Loop While indice <= 5
        Me.Conjugaison.Text = texte
        ' Starting at 1 makes the first InStr search begin at character 2. Each later search
        ' starts just past the previous line feed, and the loop ends when InStr returns 0.
        indice = 1
        While indice <> 0
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then Exit While
            ' InStr is 1-based and Select is 0-based, and the control keeps each line break as a
            ' single line-feed. For "je", tab, tab, tab, "fin", "is    " the line feed is at
            ' 0-based 15 and InStr returns 16, so Select(9, 6) covers characters 9 to 14, which
            ' are the padded ending.
            Conjugaison.Select(indice - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Same construction as the present tense, but the endings are padded to 8 characters, so the
    ''' selection is Select(indice - 9, 8).
    ''' </summary>
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim terminaison(5) As String
        Dim texte As String
        Dim indice As Integer
        terminaison(0) = "issais  " : terminaison(1) = "issais  " : terminaison(2) = "issait  " : terminaison(3) = "issions " : terminaison(4) = "issiez  " : terminaison(5) = "issaient"
        texte = ""
        indice = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And indice = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(indice) & vbCrLf
            Else
                texte = texte & pronom(indice) & vbTab & radical.Text & terminaison(indice) & vbCrLf
            End If
            indice = indice + 1
        Loop While indice <= 5
        Me.Conjugaison.Text = texte
        indice = 1
        While indice <> 0
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then Exit While
            Conjugaison.Select(indice - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Future endings are padded to 5 characters, so the red selection starts 6 before the 1-based
    ''' line-feed position and spans 5.
    ''' </summary>
    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim terminaison(5) As String
        Dim texte As String
        Dim indice As Integer
        terminaison(0) = "irai " : terminaison(1) = "iras " : terminaison(2) = "ira  " : terminaison(3) = "irons" : terminaison(4) = "irez " : terminaison(5) = "iront"
        texte = ""
        indice = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And indice = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(indice) & vbCrLf
            Else
                texte = texte & pronom(indice) & vbTab & radical.Text & terminaison(indice) & vbCrLf
            End If
            indice = indice + 1
        Loop While indice <= 5
        Me.Conjugaison.Text = texte
        indice = 1
        While indice <> 0
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then Exit While
            Conjugaison.Select(indice - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' The imperative has only three persons and no pronouns, so each line is just radical plus
    ''' ending. The loop stops after index 2, and the colouring uses the 6-character width.
    ''' </summary>
    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim terminaison(2) As String
        Dim texte As String
        Dim indice As Integer
        terminaison(0) = "is    " : terminaison(1) = "issons" : terminaison(2) = "issez "
        texte = ""
        indice = 0
        Do
            texte = texte & radical.Text & terminaison(indice) & vbCrLf
            indice = indice + 1
        Loop While indice <= 2
        Me.Conjugaison.Text = texte
        indice = 1
        While indice <> 0
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then Exit While
            Conjugaison.Select(indice - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Passé simple endings are 5 characters wide, including the circumflex forms, and are coloured
    ''' with the same offset as the future.
    ''' </summary>
    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim terminaison(5) As String
        Dim texte As String
        Dim indice As Integer
        terminaison(0) = "is   " : terminaison(1) = "is   " : terminaison(2) = "it   " : terminaison(3) = "îmes " : terminaison(4) = "îtes " : terminaison(5) = "irent"
        texte = ""
        indice = 0
        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And indice = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & terminaison(indice) & vbCrLf
            Else
                texte = texte & pronom(indice) & vbTab & radical.Text & terminaison(indice) & vbCrLf
            End If
            indice = indice + 1
        Loop While indice <= 5
        Me.Conjugaison.Text = texte
        indice = 1
        While indice <> 0
            indice = InStr(indice + 1, Conjugaison.Text, vbLf)
            If indice = 0 Then Exit While
            Conjugaison.Select(indice - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    ''' <summary>
    ''' Compound tenses join the present of avoir with participe.Text and colour nothing. The local
    ''' prnom always starts with "j'" because avoir begins with a vowel, whatever the verb.
    ''' </summary>
    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim auxiliairePC(5), prnom(5), texte As String
        Dim indice As Integer
        auxiliairePC(0) = "ai " : auxiliairePC(1) = "as " : auxiliairePC(2) = "a " : auxiliairePC(3) = "avons " : auxiliairePC(4) = "avez " : auxiliairePC(5) = "ont "
        ' The tabs after the shorter pronouns line the auxiliaries up in one column. "il, elle, on
        ' " is long enough to need none.
        prnom(0) = "j' " & vbTab & vbTab : prnom(1) = "tu " & vbTab & vbTab : prnom(2) = "il, elle, on " : prnom(3) = "nous " & vbTab : prnom(4) = "vous " & vbTab : prnom(5) = "ils, elles " & vbTab
        texte = ""
        For indice = 0 To 5
            texte = texte & prnom(indice) & vbTab & auxiliairePC(indice) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Plus-que-parfait, using the imperfect of avoir plus the participle.
    ''' </summary>
    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim auxiliairePsQP(5), prnom(5), texte As String
        Dim indice As Integer
        auxiliairePsQP(0) = "avais " : auxiliairePsQP(1) = "avais " : auxiliairePsQP(2) = "avait " : auxiliairePsQP(3) = "avions " : auxiliairePsQP(4) = "aviez " : auxiliairePsQP(5) = "avaient "
        prnom(0) = "j' " & vbTab & vbTab : prnom(1) = "tu " & vbTab & vbTab : prnom(2) = "il, elle, on " : prnom(3) = "nous " & vbTab : prnom(4) = "vous " & vbTab : prnom(5) = "ils, elles " & vbTab
        texte = ""
        For indice = 0 To 5
            texte = texte & prnom(indice) & vbTab & auxiliairePsQP(indice) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Passé antérieur, using the passé simple of avoir plus the participle.
    ''' </summary>
    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim auxilairePsA(5), prnom(5), texte As String
        Dim indice As Integer
        auxilairePsA(0) = "eus " : auxilairePsA(1) = "eus " : auxilairePsA(2) = "eut " : auxilairePsA(3) = "eûmes " : auxilairePsA(4) = "eûtes " : auxilairePsA(5) = "eurent "
        prnom(0) = "j' " & vbTab & vbTab : prnom(1) = "tu " & vbTab & vbTab : prnom(2) = "il, elle, on " : prnom(3) = "nous " & vbTab : prnom(4) = "vous " & vbTab : prnom(5) = "ils, elles " & vbTab
        texte = ""
        For indice = 0 To 5
            texte = texte & prnom(indice) & vbTab & auxilairePsA(indice) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Futur antérieur, using the future of avoir plus the participle.
    ''' </summary>
    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim auxilaireFA(5), prnom(5), texte As String
        Dim indice As Integer
        auxilaireFA(0) = "aurai " : auxilaireFA(1) = "auras " : auxilaireFA(2) = "aura " : auxilaireFA(3) = "aurons " : auxilaireFA(4) = "aurez " : auxilaireFA(5) = "auront "
        prnom(0) = "j' " & vbTab & vbTab : prnom(1) = "tu " & vbTab & vbTab : prnom(2) = "il, elle, on " : prnom(3) = "nous " & vbTab : prnom(4) = "vous " & vbTab : prnom(5) = "ils, elles " & vbTab
        texte = ""
        For indice = 0 To 5
            texte = texte & prnom(indice) & vbTab & auxilaireFA(indice) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = texte
    End Sub

    ''' <summary>
    ''' Runs on every activation, so returning to the form picks up a changed AconjuguerG2. The
    ''' infinitive needs at least two characters, or Substring throws.
    ''' </summary>
    Private Sub DeuxiemeGroupeN_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        infinitif.Text = AconjuguerG2
        ' Dropping the last two characters gives the radical, for example "finir" becomes "fin"
        ' and the participle becomes "fini". The simple-tense endings all start from this radical.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "i"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' pronom is filled before InitializeComponent, so it is ready before any handler can read it.
    ''' </summary>
    Sub New()
        pronom = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
        InitializeComponent()
    End Sub
End Class
