' Shows the conjugation of one verb in one tense at a time in the Conjugaison box. A verb string,
' taken either from the Verbes list or from Aconjuguer when the form is activated, is split into
' the fields premiereL and derniereL and into the radical, infinitif and participe controls. Every
' tense button reads only that state and rebuilds the whole text, so a verb has to be parsed first
' for the output to reflect it. Simple tenses join a pronoun, the radical and a fixed ending, then
' color each ending red. Compound tenses join a pronoun, an auxiliary and the participle, with no
' highlighting.
Imports System
Imports System.Windows.Forms

Public Class TroisiemeDormir
    ''' <summary>
    ''' premiereL holds the first letter of the infinitive and decides whether the elided first
    ''' person is used. derniereL holds the last character of the raw verb string, where "*" selects
    ''' the eight-row compound forms built on suis, étais, fus and serai.
    ''' </summary>
    Dim premiereL, derniereL As String
    ''' <summary>
    ''' Last Aconjuguer value applied by the Activated handler; it starts as Nothing.
    ''' </summary>
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons in order, and index 6 is the elided first person.
    ''' Trailing tabs pad the short pronouns so the verb column lines up.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, _
    "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    ''' <summary>
    ''' Builds six lines of pronoun, tab, radical and ending, then highlights each ending. With
    ''' radical "dor", the first line is "je", tabs, then "dors" followed by padding spaces.
    ''' </summary>
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim cpt As Integer
        Dim texte As String
        ' Each ending is padded to four characters, so the fixed-length selection below covers
        ' exactly one ending per line.
        Dim ending() As String = {"s   ", "s   ", "t   ", "mons", "mez ", "ment"}
        texte = ""
        For cpt = 0 To 5

            ' Only the first person switches to pronom(6), and only when the infinitive starts
            ' with one of these letters. Before any verb is parsed, premiereL is Nothing, the test
            ' fails and "je" is used.
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And cpt = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & ending(cpt) & vbCrLf
            Else
                texte = texte & pronom(cpt) & vbTab & radical.Text & ending(cpt) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        ' Starting at 1 makes the first search begin at position 2. The While treats any nonzero
        ' position as true, and each search starts just past the line feed found before it.
        cpt = 1
        While cpt
            cpt = InStr(cpt + 1, Conjugaison.Text, vbLf)
            If cpt = 0 Then Exit While
            ' InStr returns a 1-based position while Select takes a 0-based start, so cpt - 5 with
            ' length 4 spans the four characters just before the line feed. This assumes that the
            ' text read back separates lines with a single character.
            Conjugaison.Select(cpt - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim cpt As Integer
        Dim texte As String
        ' Endings are padded to six characters to match Select(cpt - 7, 6) below.
        Dim ending() As String = {"mais  ", "mais  ", "mait  ", "mions ", "miez  ", "maient"}
        texte = ""
        For cpt = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And cpt = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & ending(cpt) & vbCrLf
            Else
                texte = texte & pronom(cpt) & vbTab & radical.Text & ending(cpt) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        cpt = 1
        While cpt
            cpt = InStr(cpt + 1, Conjugaison.Text, vbLf)
            If cpt = 0 Then Exit While
            Conjugaison.Select(cpt - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim cpt As Integer
        Dim texte As String
        ' Endings are six characters wide, so the highlight loop uses the same offsets as in
        ' imparfait.
        Dim ending() As String = {"mirai ", "miras ", "mira  ", "mirons", "mirez ", "miront"}
        texte = ""
        For cpt = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And cpt = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & ending(cpt) & vbCrLf
            Else
                texte = texte & pronom(cpt) & vbTab & radical.Text & ending(cpt) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        cpt = 1
        While cpt
            cpt = InStr(cpt + 1, Conjugaison.Text, vbLf)
            If cpt = 0 Then Exit While
            Conjugaison.Select(cpt - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim cpt As Integer
        Dim texte As String
        ' Builds three rows without pronouns, for the tu, nous and vous forms. The endings share
        ' the four-character width of the present, so the highlight uses the same offsets.
        Dim ending() As String = {"s   ", "mons", "mez "}
        texte = ""
        For cpt = 0 To 2
            texte = texte & radical.Text & ending(cpt) & vbCrLf
        Next
        Conjugaison.Text = texte
        cpt = 1
        While cpt
            cpt = InStr(cpt + 1, Conjugaison.Text, vbLf)
            If cpt = 0 Then Exit While
            Conjugaison.Select(cpt - 5, 4)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub


    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim cpt As Integer
        Dim texte As String
        ' Endings are padded to six characters for the six-wide highlight below.
        Dim ending() As String = {"mis   ", "mis   ", "mit   ", "mîmes ", "mîtes ", "mirent"}
        texte = ""
        For cpt = 0 To 5

            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And cpt = 0 Then
                texte = texte & pronom(6) & vbTab & radical.Text & ending(cpt) & vbCrLf
            Else
                texte = texte & pronom(cpt) & vbTab & radical.Text & ending(cpt) & vbCrLf
            End If
        Next
        Conjugaison.Text = texte
        cpt = 1
        While cpt
            cpt = InStr(cpt + 1, Conjugaison.Text, vbLf)
            If cpt = 0 Then Exit While
            Conjugaison.Select(cpt - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        ' The M arrays give eight rows and separate "il, on" from "elle", and "ils" from "elles",
        ' so that the participle can take agreement endings. The F arrays give six rows.
        Dim auxM() As String = {"suis ", "es ", "est ", "est ", "sommes ", "êtes ", "sont ", "sont "}
        Dim pronM() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim auxF() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        Dim pronF() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Dim cpt As Integer
        Texte = ""
        ' Any verb not marked with "*" takes the six-row branch. Marked verbs take the eight-row
        ' branch, which appends "e" for elle, "s" for nous, vous and ils, and "es" for elles. With
        ' participe "dormi", the elles row ends in "dormies".
        If derniereL <> "*" Then
            For cpt = 0 To 5
                Texte = Texte & pronF(cpt) & vbTab & auxF(cpt) & participe.Text & vbCrLf
            Next
        Else
            For cpt = 0 To 2
                Texte = Texte & pronM(cpt) & vbTab & auxM(cpt) & participe.Text & vbCrLf
            Next
            Texte = Texte & pronM(3) & vbTab & auxM(3) & participe.Text & "e" & vbCrLf
            For cpt = 4 To 6
                Texte = Texte & pronM(cpt) & vbTab & auxM(cpt) & participe.Text & "s" & vbCrLf
            Next
            Texte = Texte & pronM(7) & vbTab & auxM(7) & participe.Text & "es" & vbCrLf

        End If

        Conjugaison.Text = Texte
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        ' Same layout as PasseCompose, with only the auxiliaries changed. Here pronM(0) is the
        ' elided "j' ", because every auxM entry starts with é.
        Dim auxM() As String = {"étais ", "étais ", "était ", "était ", "étions ", "étiez ", "étaient ", "étaient "}
        Dim pronM() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim auxF() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronF() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Dim cpt As Integer
        Texte = ""
        If derniereL <> "*" Then
            For cpt = 0 To 5
                Texte = Texte & pronF(cpt) & vbTab & auxF(cpt) & participe.Text & vbCrLf
            Next
        Else
            For cpt = 0 To 2
                Texte = Texte & pronM(cpt) & vbTab & auxM(cpt) & participe.Text & vbCrLf
            Next
            Texte = Texte & pronM(3) & vbTab & auxM(3) & participe.Text & "e" & vbCrLf
            For cpt = 4 To 6
                Texte = Texte & pronM(cpt) & vbTab & auxM(cpt) & participe.Text & "s" & vbCrLf
            Next
            Texte = Texte & pronM(7) & vbTab & auxM(7) & participe.Text & "es" & vbCrLf

        End If

        Conjugaison.Text = Texte
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        ' Same layout as PasseCompose, using fus, eus and their forms as auxiliaries.
        Dim auxM() As String = {"fus  ", "fus  ", "fut  ", "fut  ", "fûmes ", "fûtes ", "furent ", "furent "}
        Dim pronM() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim auxF() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronF() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Dim cpt As Integer
        Texte = ""
        If derniereL <> "*" Then
            For cpt = 0 To 5
                Texte = Texte & pronF(cpt) & vbTab & auxF(cpt) & participe.Text & vbCrLf
            Next
        Else
            For cpt = 0 To 2
                Texte = Texte & pronM(cpt) & vbTab & auxM(cpt) & participe.Text & vbCrLf
            Next
            Texte = Texte & pronM(3) & vbTab & auxM(3) & participe.Text & "e" & vbCrLf
            For cpt = 4 To 6
                Texte = Texte & pronM(cpt) & vbTab & auxM(cpt) & participe.Text & "s" & vbCrLf
            Next
            Texte = Texte & pronM(7) & vbTab & auxM(7) & participe.Text & "es" & vbCrLf

        End If

        Conjugaison.Text = Texte
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        ' Same layout as PasseCompose, using serai, aurai and their forms as auxiliaries.
        Dim auxM() As String = {"serai ", "seras ", "sera ", "sera ", "serons ", "serez ", "seront ", "seront "}
        Dim pronM() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, on " & vbTab, "elle " & vbTab & vbTab, "nous " & vbTab, "vous " & vbTab, "ils " & vbTab & vbTab, "elles " & vbTab}
        Dim auxF() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronF() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim Texte As String
        Dim cpt As Integer
        Texte = ""
        If derniereL <> "*" Then
            For cpt = 0 To 5
                Texte = Texte & pronF(cpt) & vbTab & auxF(cpt) & participe.Text & vbCrLf
            Next
        Else
            For cpt = 0 To 2
                Texte = Texte & pronM(cpt) & vbTab & auxM(cpt) & participe.Text & vbCrLf
            Next
            Texte = Texte & pronM(3) & vbTab & auxM(3) & participe.Text & "e" & vbCrLf
            For cpt = 4 To 6
                Texte = Texte & pronM(cpt) & vbTab & auxM(cpt) & participe.Text & "s" & vbCrLf
            Next
            Texte = Texte & pronM(7) & vbTab & auxM(7) & participe.Text & "es" & vbCrLf

        End If

        Conjugaison.Text = Texte
    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        ' Throws if nothing is selected. The Substring calls below also throw on an empty item or
        ' on an infinitive shorter than three characters.
        Dim verbe As String = Verbes.SelectedItem.ToString
        derniereL = verbe.Substring(Len(verbe) - 1, 1)
        ' A trailing "*" is removed from the displayed infinitive but stays in derniereL for the
        ' compound tenses.
        If derniereL = "*" Then infinitif.Text = verbe.Substring(0, Len(Verbes.SelectedItem) - 1) Else infinitif.Text = verbe
        ' The radical drops the last three characters. For example, "dormir*" gives infinitif
        ' "dormir", radical "dor" and participe "dormi".
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "mi"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    Private Sub TroisiemeDormir_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TroisiemeDormir_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' This runs on every activation. The verb from Aconjuguer replaces the verb picked in the
        ' combo box only when it has changed since it was last applied.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        ' The value is recorded before parsing, so a value that makes parsing throw is not retried
        ' on the next activation.
        dernierAconjuguer = Aconjuguer
        Dim verbe As String = Aconjuguer
        ' Parses the same way as Verbes_SelectedIndexChanged and has the same length
        ' preconditions. The combo box selection itself is left unchanged.
        derniereL = verbe.Substring(Len(verbe) - 1, 1)
        If derniereL = "*" Then infinitif.Text = verbe.Substring(0, Len(Aconjuguer) - 1) Else infinitif.Text = verbe
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 3)
        participe.Text = radical.Text & "mi"
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
