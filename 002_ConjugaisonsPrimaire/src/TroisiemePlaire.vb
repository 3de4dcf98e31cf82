''' <summary>
''' Conjugates verbs by cutting the last four letters off the infinitive to get a stem, and writes
''' each tense into Conjugaison. The verb comes from Aconjuguer on activation or from the Verbes
''' list, and both paths fill infinitif, radical, participe and premiereL the same way. Simple-tense
''' buttons build one row per person from pronoun, tab, stem and a padded ending, then colour the
''' endings red. Compound tenses pair a form of avoir with the participle.
''' </summary>
Public Class TroisiemePlaire

    ''' <summary>
    ''' First character of the infinitive. A lowercase vowel or é here makes the first-person row
    ''' use the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    ''' <summary>
    ''' Indexes 0 to 5 follow the six persons, and index 6 is the elided form that replaces index 0
    ''' before a vowel. The tabs line up the verb column.
    ''' </summary>
    Dim pronom() As String = {"je 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	", "j' 		"}
    ''' <summary>
    ''' Value of Aconjuguer last loaded on activation, so a later activation keeps the verb picked
    ''' in Verbes.
    ''' </summary>
    Dim dernierAconjuguer As String

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        ' Each ending is padded to six characters so the colouring loop can select a fixed width
        ' before each line break.
        Dim terminaison() As String = {"ais   ", "ais   ", "aît   ", "aisons", "aisez ", "aisent"}
        Dim textelu As String = ""
        For x As Integer = 0 To 5
            ' Only the exact infinitive taire takes ait without the circumflex in the third person
            ' singular; every other verb gets aît from the table.
            If infinitif.Text = "taire" And x = 2 Then
                textelu = textelu & pronom(x) & vbTab & radical.Text & "ait   " & vbCrLf
            Else
                ' Elision applies to the first row only.
                If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And x = 0 Then
                    textelu = textelu & pronom(6) & vbTab & radical.Text & terminaison(x) & vbCrLf
                Else
                    textelu = textelu & pronom(x) & vbTab & radical.Text & terminaison(x) & vbCrLf
                End If
            End If
        Next
        Conjugaison.Text = textelu
        ' Conjugaison keeps just a line feed per break, so for an LF at 1-based position n,
        ' Select(n - 7, 6) covers the six characters before it. For example, an 18-character first
        ' line puts the LF at 19, giving Select(12, 6). When InStr returns 0, the loop ends.
        Dim Index As Integer = 1
        Do While Index <> 0
            Index = InStr(Index + 1, Conjugaison.Text, vbLf)
            If Index = 0 Then Exit Do
            Conjugaison.Select(Index - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        ' Endings are padded to eight characters, matching Select(Index - 9, 8) below.
        Dim terminaison() As String = {"aisais  ", "aisais  ", "aisait  ", "aisions ", "aisiez  ", "aisaient"}
        Dim textelu As String = ""
        For x As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And x = 0 Then
                textelu = textelu & pronom(6) & vbTab & radical.Text & terminaison(x) & vbCrLf
            Else
                textelu = textelu & pronom(x) & vbTab & radical.Text & terminaison(x) & vbCrLf
            End If
        Next
        Conjugaison.Text = textelu
        Dim Index As Integer = 1
        Do While Index <> 0
            Index = InStr(Index + 1, Conjugaison.Text, vbLf)
            If Index = 0 Then Exit Do
            Conjugaison.Select(Index - 9, 8)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        ' Same six-character width as the present, so the same offsets apply.
        Dim terminaison() As String = {"airai ", "airas ", "aira  ", "airons", "airez ", "airont"}
        Dim textelu As String = ""
        For x As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And x = 0 Then
                textelu = textelu & pronom(6) & vbTab & radical.Text & terminaison(x) & vbCrLf
            Else
                textelu = textelu & pronom(x) & vbTab & radical.Text & terminaison(x) & vbCrLf
            End If
        Next
        Conjugaison.Text = textelu
        Dim Index As Integer = 1
        Do While Index <> 0
            Index = InStr(Index + 1, Conjugaison.Text, vbLf)
            If Index = 0 Then Exit Do
            Conjugaison.Select(Index - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        ' Three persons with no pronoun, so each row is just stem plus ending.
        Dim terminaison() As String = {"ais   ", "aisons", "aisez "}
        Dim textelu As String = ""
        For x As Integer = 0 To 2
            textelu = textelu & radical.Text & terminaison(x) & vbCrLf
        Next
        Conjugaison.Text = textelu
        Dim Index As Integer = 1
        Do While Index <> 0
            Index = InStr(Index + 1, Conjugaison.Text, vbLf)
            If Index = 0 Then Exit Do
            Conjugaison.Select(Index - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        ' Endings are five characters wide, hence Select(Index - 6, 5).
        Dim terminaison() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
        Dim textelu As String = ""
        For x As Integer = 0 To 5
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And x = 0 Then
                textelu = textelu & pronom(6) & vbTab & radical.Text & terminaison(x) & vbCrLf
            Else
                textelu = textelu & pronom(x) & vbTab & radical.Text & terminaison(x) & vbCrLf
            End If
        Next
        Conjugaison.Text = textelu
        Dim Index As Integer = 1
        Do While Index <> 0
            Index = InStr(Index + 1, Conjugaison.Text, vbLf)
            If Index = 0 Then Exit Do
            Conjugaison.Select(Index - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' The first pronoun is always j' because every auxiliary form begins with a vowel.
        ' Compound rows are never coloured.
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim Ppronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}

        Dim textelu As String = ""
        For x As Integer = 0 To 5
            textelu = textelu & Ppronom(x) & vbTab & auxiliaire(x) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = textelu
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same layout as PasseCompose, with a different avoir table.
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim Ppronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim textelu As String = ""
        For x As Integer = 0 To 5
            textelu = textelu & Ppronom(x) & vbTab & auxiliaire(x) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = textelu
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim Ppronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim textelu As String = ""
        For x As Integer = 0 To 5
            textelu = textelu & Ppronom(x) & vbTab & auxiliaire(x) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = textelu
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim Ppronom() As String = {"j' 		", "tu 		", "il, elle, on ", "nous 	", "vous 	", "ils, elles 	"}
        Dim textelu As String = ""
        For x As Integer = 0 To 5
            textelu = textelu & Ppronom(x) & vbTab & auxiliaire(x) & participe.Text & vbCrLf
        Next
        Conjugaison.Text = textelu
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub


    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' The stem drops the last four characters: plaire gives pl, which yields plais with ais
        ' and the participle plu. An infinitive under four characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "u"
        ' The vowel test compares lowercase letters only, so a capitalised infinitive keeps je.
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus; Aconjuguer is loaded only when it differs
    ''' from the value last loaded, so a verb picked in Verbes is kept on return.
    ''' </summary>
    Private Sub TroisiemePlaire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' VB string equality treats Nothing as empty, so while Aconjuguer is unset or empty the
        ' form keeps what is shown.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        ' Derives the same values as the Verbes handler, and the two must stay in step.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text & "u"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
