''' <summary>
''' Builds French conjugation tables in the Conjugaison box for the verb shown in infinitif. The
''' radical is the infinitive minus its last four letters. Verbes_SelectedIndexChanged and the
''' Activated handler fill infinitif, radical, participe and premiereL, which the tense buttons then
''' read, so a verb must be loaded before a button gives a sensible table. Simple tenses join a
''' pronoun, the radical and a padded ending, then paint each ending red. Compound tenses join a
''' pronoun, an auxiliary and the whole participle, with no colouring.
''' </summary>
Public Class TroisiemeJoindre
    Dim premiereL As String    'initiale du verbe à conjuguer
    ''' <summary>
    ''' Holds the last value of Aconjuguer applied by TroisiemeJoindre_Activated, which compares
    ''' against it to decide whether to reload.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Each pronoun carries its own tabs so the conjugated forms line up in one column; index 6
    ''' replaces index 0 only.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}      'j apostrophe c'est à cause encore des verbes commençant par une voyelle

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer
        ' Endings are padded with spaces to exactly 5 characters so the colour loop can select a
        ' fixed width; with the radical "joi" taken from "joindre", the rows read joins, joins,
        ' joint, joignons, joignez, joignent.
        Dim terminaison() As String = {"ns   ", "ns   ", "nt   ", "gnons", "gnez ", "gnent"}
        Dim conjug As String
        conjug = ""
        For i = 0 To 5
            ' premiereL is compared only with six lowercase letters, so any other initial,
            ' including an uppercase vowel, keeps "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then    'le i=0 parce que sinon, on a a la place de j' d, puisque ça correspond à j apostrophe, seulement lors de la premiere conjugaison
                conjug = conjug & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                conjug = conjug & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = conjug

        ' Starting at 1 makes the first search begin at position 2. Each line-feed found at
        ' 1-based position p ends a row, and Select(p - 6, 5) covers the 5 characters just before
        ' it when each row ends in a single line-feed in Conjugaison.Text. When InStr returns 0
        ' after the last row, the loop exits.
        i = 1
        While i <> 0                                              'pour le semi automatisme du chgmnt de couleur
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            Select Case i
                Case 0
                    Exit While
                Case Else
                    Conjugaison.Select(i - 6, 5)
                    Conjugaison.SelectionColor = Color.Red
            End Select
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        ' Every ending is padded to 7 characters to match Select(i - 8, 7) below, so changing an
        ' ending's width means changing both.
        Dim terminaison() As String = {"gnais  ", "gnais  ", "gnait  ", "gnions ", "gniez  ", "gnaient"}
        Dim conjug As String
        conjug = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                conjug = conjug & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = conjug

        i = 1
        While i <> 0                                                    'pour le semi automatisme du chgmnt de couleur
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            Select Case i
                Case 0
                    Exit While
                Case Else
                    Conjugaison.Select(i - 8, 7)
                    Conjugaison.SelectionColor = Color.Red
            End Select
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        ' Padded to 6 characters to match Select(i - 7, 6); "joi" gives joindrai, joindras,
        ' joindra, joindrons, joindrez, joindront.
        Dim terminaison() As String = {"ndrai ", "ndras ", "ndra  ", "ndrons", "ndrez ", "ndront"}
        Dim conjug As String
        conjug = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                conjug = conjug & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine
            End If
        Next
        Conjugaison.Text = conjug

        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            Select Case i
                Case 0
                    Exit While
                Case Else
                    ' The offset is one more than the width, so the red selection ends just before
                    ' the row's line-feed.
                    Conjugaison.Select(i - 7, 6)
                    Conjugaison.SelectionColor = Color.Red
            End Select
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        ' Only three rows are built and no pronoun is added, so each row starts with the radical;
        ' the endings keep the present's 5-character width and offsets.
        Dim terminaison() As String = {"ns   ", "gnons", "gnez "}
        Dim conjug As String
        conjug = ""
        For i = 0 To 2
            conjug = conjug & radical.Text & terminaison(i) & vbNewLine
        Next
        Conjugaison.Text = conjug

        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            Select Case i
                Case 0
                    Exit While
                Case Else
                    Conjugaison.Select(i - 6, 5)
                    Conjugaison.SelectionColor = Color.Red
            End Select
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        ' Padded to 7 characters for Select(i - 8, 7); in "gnîmes " the accented letter counts as
        ' one character.
        Dim terminaison() As String = {"gnis   ", "gnis   ", "gnit   ", "gnîmes ", "gnîtes ", "gnirent"}
        Dim conjug As String
        conjug = ""
        For i = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                conjug = conjug & pronom(6) & vbTab & radical.Text & terminaison(i) & vbNewLine
            Else
                conjug = conjug & pronom(i) & vbTab & radical.Text & terminaison(i) & vbNewLine            'j apostrophe c'est à cause encore des verbes commençant par une voyelle
            End If
        Next
        Conjugaison.Text = conjug

        i = 1
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)
            Select Case i
                Case 0
                    Exit While
                Case Else
                    Conjugaison.Select(i - 8, 7)
                    Conjugaison.SelectionColor = Color.Red
            End Select
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}        'ICI on remplace le radical par le mot complet
        Dim i As Integer
        Dim conjug As String
        Dim pronomsujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}         '  on remplace tous les j par j' car les phrases commencent toujours par une voyelle en temps composés ( je n'ai jamais vu je(sauf correspondance)........)
        conjug = ""
        For i = 0 To 5
            ' Each row is pronoun, auxiliary and the whole participe.Text with no ending and no
            ' colour pass, for example "j'  ai joint".
            conjug = conjug & pronomsujet(i) & vbTab & auxiliaire(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = conjug
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same layout as PasseCompose_Click; only the auxiliary forms differ.
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim i As Integer
        Dim conjug As String
        Dim pronomsujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        conjug = ""
        For i = 0 To 5
            conjug = conjug & pronomsujet(i) & vbTab & auxiliaire(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = conjug
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' The auxiliary here is in the passé simple, and the rows are built exactly as in
        ' PasseCompose_Click.
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim i As Integer
        Dim conjug As String
        Dim pronomsujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        conjug = ""
        For i = 0 To 5
            conjug = conjug & pronomsujet(i) & vbTab & auxiliaire(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = conjug
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Future forms of the auxiliary; the subject pronouns again use "j' " for the first row.
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim i As Integer
        Dim conjug As String
        Dim pronomsujet() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        conjug = ""
        For i = 0 To 5
            conjug = conjug & pronomsujet(i) & vbTab & auxiliaire(i) & participe.Text & vbNewLine
        Next
        Conjugaison.Text = conjug
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Dropping the last four characters turns "joindre" (7 characters) into "joi" (3
        ' characters); an item shorter than four characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        ' For "joindre" the participle becomes "joint".
        participe.Text = radical.Text & "nt"
        ' Only the first character is kept; the simple-tense buttons later compare it to choose
        ' between "je" and "j' ".
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' This runs each time the form becomes active. It resets the verb, radical, participle and
    ''' initial from Aconjuguer only when it has changed since it was last applied, so a verb picked
    ''' in the list is kept.
    ''' </summary>
    Private Sub TroisiemeJoindre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' Recorded before the Substring calls, so if they throw on a short value, the next
        ' activation with the same value exits at the check above instead of retrying.
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "nt"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    Public Sub New()

        'cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().

    End Sub
End Class
