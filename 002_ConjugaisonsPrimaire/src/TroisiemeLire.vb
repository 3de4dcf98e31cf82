''' <summary>
''' Shows conjugation tables for a verb in the Conjugaison box, with one button handler per tense.
''' The verb comes either from the Verbes list or, when the form is activated, from Aconjuguer. Both
''' paths set infinitif, derive radical by dropping the last three characters, derive participe by
''' appending "u", and store the first letter in premiereL. The simple-tense handlers build each
''' line from a pronoun, the radical and a fixed-width ending, then colour every ending red by
''' counting back from each line feed. The compound-tense handlers build each line from a pronoun,
''' an avoir form and the participle, with no colouring, so each button uses whatever radical or
''' participe hold when it is clicked.
''' </summary>
Public Class TroisiemeLire
    ''' <summary>
    ''' First character of the current infinitive, set each time a verb is loaded; the simple-tense
    ''' handlers test it to decide whether the first person is elided.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Holds the Aconjuguer value that the Activated handler last copied into the form.
    ''' </summary>
    Dim dernierAconjuguer As String

    ''' <summary>
    ''' Indices 0 to 5 are the six persons, padded with trailing tabs so the forms line up; index 6
    ''' is the elided form that replaces index 0 before a vowel.
    ''' </summary>
    Dim pronom() As String = New String() {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' All six endings are padded to 5 characters so that Select(position - 6, 5) colours the
        ' whole ending. Changing an ending means keeping that width or changing both Select
        ' arguments.
        Dim terminaison() As String = New String() {"is   ", "is   ", "it   ", "isons", "isez ", "isent"}
        Dim Texte As String = ""

        For Cpt = 0 To 5
            ' Elision applies only to the first person, and only when premiereL is one of these
            ' six lowercase letters; a capital or any other first letter keeps "je ". For "lire",
            ' premiereL is "l", so line one starts with "je ".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And Cpt = 0 Then
                Texte += pronom(6) & vbTab & radical.Text & terminaison(Cpt) & vbCr & vbLf
            Else
                Texte += pronom(Cpt) & vbTab & radical.Text & terminaison(Cpt) & vbCr & vbLf
            End If
        Next

        Conjugaison.Text = Texte

        Dim position = 1
        ' position starts at 1, so the first search begins at character 2. The loop stops when
        ' InStr finds no further line feed.
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            ' For "lire", line one is "je " with three tabs, then "l", then "is   " at indices 7
            ' to 11, then the line feed at index 12. InStr reports the feed as 13, so Select(7, 5)
            ' covers exactly the ending, provided nothing sits between the ending and the feed.
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop


    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' These endings are padded to 7 characters, which matches Select(position - 8, 7) below.
        Dim terminaison() As String = New String() {"isais  ", "isais  ", "isait  ", "isions ", "isiez  ", "isaient"}
        Dim Texte As String = ""

        For Cpt = 0 To 5
            ' Same elision rule as the present tense.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And Cpt = 0 Then
                Texte += pronom(6) & vbTab & radical.Text & terminaison(Cpt) & vbCr & vbLf
            Else
                Texte += pronom(Cpt) & vbTab & radical.Text & terminaison(Cpt) & vbCr & vbLf
            End If
        Next

        Conjugaison.Text = Texte

        Dim position = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            ' The seven-character ending sits at indices p-8 to p-2 before the line feed found at
            ' one-based p; for "lire", "isais  " spans 7 to 13, the feed is reported as 15, giving
            ' Select(7, 7).
            Conjugaison.Select(position - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Every ending is padded to five characters to match Select(position - 6, 5) below.
        Dim terminaison() As String = New String() {"irai ", "iras ", "ira  ", "irons", "irez ", "iront"}
        Dim Texte As String = ""

        For Cpt = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And Cpt = 0 Then
                Texte += pronom(6) & vbTab & radical.Text & terminaison(Cpt) & vbCr & vbLf
            Else
                Texte += pronom(Cpt) & vbTab & radical.Text & terminaison(Cpt) & vbCr & vbLf
            End If
        Next

        Conjugaison.Text = Texte

        Dim position = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Only three persons and no pronoun, so each line is just radical plus ending; the
        ' colouring still lines up because it counts back from each line feed, not forward from
        ' the line start.
        Dim terminaison() As String = New String() {"is   ", "isons", "isez "}
        Dim Texte As String = ""

        For Cpt = 0 To 2
            Texte += radical.Text & terminaison(Cpt) & vbCr & vbLf
        Next

        Conjugaison.Text = Texte

        Dim position = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' The accented "ûmes" and "ûtes" are five characters each like the others, which keeps the
        ' five-wide selection aligned.
        Dim terminaison() As String = New String() {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim Texte As String = ""

        For Cpt = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And Cpt = 0 Then
                Texte += pronom(6) & vbTab & radical.Text & terminaison(Cpt) & vbCr & vbLf
            Else
                Texte += pronom(Cpt) & vbTab & radical.Text & terminaison(Cpt) & vbCr & vbLf
            End If
        Next

        Conjugaison.Text = Texte

        Dim position = 1
        Do Until position = 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            Conjugaison.Select(position - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim auxiliaire() As String = New String() {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Unlike pronom, this list always opens with "j' " because every auxiliary form in these
        ' handlers begins with a vowel, so no elision test is needed.
        Dim pronoms() As String = New String() {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String = ""


        For Cpt = 0 To 5

            ' Each line is pronoun, tab, auxiliary form with its own trailing space, then the
            ' participle; nothing is coloured here.
            Texte += pronoms(Cpt) & vbTab & auxiliaire(Cpt) & participe.Text & vbCr & vbLf
        Next
        Conjugaison.Text = Texte

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same layout as the passé composé, with the avoir forms changed.
        Dim auxiliaire() As String = New String() {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronoms() As String = New String() {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String = ""


        For Cpt = 0 To 5

            Texte += pronoms(Cpt) & vbTab & auxiliaire(Cpt) & participe.Text & vbCr & vbLf
        Next
        Conjugaison.Text = Texte

    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Same layout again, with the passé simple forms of avoir.
        Dim auxiliaire() As String = New String() {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronoms() As String = New String() {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String = ""


        For Cpt = 0 To 5

            Texte += pronoms(Cpt) & vbTab & auxiliaire(Cpt) & participe.Text & vbCr & vbLf
        Next
        Conjugaison.Text = Texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Same layout again, with the future forms of avoir.
        Dim auxiliaire() As String = New String() {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronoms() As String = New String() {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String = ""


        For Cpt = 0 To 5

            Texte += pronoms(Cpt) & vbTab & auxiliaire(Cpt) & participe.Text & vbCr & vbLf
        Next
        Conjugaison.Text = Texte
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub


    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged


        ' The list entry's ToString text is taken as the infinitive as it is displayed.
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The radical is the infinitive minus its last three characters, so "lire" gives "l"; an
        ' entry shorter than three characters makes the length negative and Substring throws.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        ' The participle is the radical plus "u", so "lire" gives "lu"; the compound tenses read
        ' this box rather than recomputing it.
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
    ''' <summary>
    ''' InitializeComponent creates the controls that every handler reads and writes.
    ''' </summary>
    Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' This runs every time the form is activated. The verb is reloaded from Aconjuguer only when
    ''' it has changed since it was last applied, so a choice made in Verbes is kept.
    ''' </summary>
    Private Sub TroisiemeLire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' These steps repeat Verbes_SelectedIndexChanged and must stay in step with it, since the
        ' tense handlers rely on radical, participe and premiereL all describing the same verb.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)


    End Sub
End Class
