''' <summary>
''' Builds conjugation tables for verbs whose stem is the infinitive minus its last four letters,
''' and shows them in the Conjugaison box. Picking a verb in Verbes, or activating the form with a
''' new Aconjuguer value, fills infinitif, radical and participe and stores the infinitive's first
''' letter in premiereL. The tense handlers only read those fields, so one of those two paths must
''' have run before a tense button gives a meaningful table. Simple tenses write one line per person
''' (pronoun, stem, fixed-width ending) and then color each ending red by counting back from each
''' line feed. Compound tenses join a form of avoir with the participle and apply no coloring.
''' </summary>
Public Class TroisiemeBoire

    ''' <summary>
    ''' First character of the current infinitive, compared against the vowels to decide whether the
    ''' first person is elided.
    ''' </summary>
    Dim premiereL As String


    ''' <summary>
    ''' Tabs pad each pronoun so the stems line up in one column; index 6 is the elided form that
    ''' replaces index 0 before a vowel.
    ''' </summary>
    Dim pronom() As String = {"je " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab, "j' " + vbTab + vbTab}
    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click

        Dim str As String
        Dim i As Integer
        ' Endings are padded to six characters each so the coloring loop can select them at a
        ' fixed distance from each line feed; with the stem "b" they give "bois", "buvons",
        ' "boivent".
        Dim t() As String = {"ois  " + " ", "ois  " + " ", "oit  " + " ", "uvons ", "uvez  ", "oivent"}

        str = "" : i = 0

        Do
            ' Only the first person elides, and only when the infinitive starts with lowercase a,
            ' e, i, o, u or é; capitals and other letters keep "je".
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                str = str + pronom(6) + vbTab + radical.Text + t(i) + vbNewLine
            Else
                str = str + pronom(i) + vbTab + radical.Text + t(i) + vbNewLine
            End If
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = str

        ' InStr is 1-based and returns 0 once no further line feed exists, which ends the loop;
        ' each search starts one past the previous match.
        i = 1  ' Utilisation de instr
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then
                Exit While
            End If
            ' With the line feed at 1-based position i, a 0-based start of i-7 and a length of 6
            ' cover exactly the six characters before it, which is the padded ending.
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub
    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click

        Dim str As String
        Dim i As Integer
        ' Imperfect endings are seven characters wide, so the selection below uses i-8 and 7
        ' instead of the present's i-7 and 6.
        Dim t() As String = {"uvais  ", "uvais  ", "uvait  ", "uvions ", "uviez  ", "uvaient"}

        str = "" : i = 0

        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                str = str + pronom(6) + vbTab + radical.Text + t(i) + vbNewLine
            Else
                str = str + pronom(i) + vbTab + radical.Text + t(i) + vbNewLine
            End If
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = str

        i = 1  ' Utilisation de instr
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then
                Exit While
            End If
            Conjugaison.Select(i - 8, 7)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

        Dim str As String
        Dim i As Integer
        ' Future endings are six wide like the present's, so the same offsets select them.
        Dim t() As String = {"oirai ", "oiras ", "oira  ", "oirons", "oirez ", "oiront"}

        str = "" : i = 0

        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                str = str + pronom(6) + vbTab + radical.Text + t(i) + vbNewLine
            Else
                str = str + pronom(i) + vbTab + radical.Text + t(i) + vbNewLine
            End If
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = str

        i = 1  ' Utilisation de instr
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then
                Exit While
            End If
            Conjugaison.Select(i - 7, 6)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim str As String
        Dim i As Integer
        ' The imperative has three persons and no pronoun, so each line is just the stem plus a
        ' five-character ending.
        Dim t() As String = {"ois  ", "uvons", "uvez "}

        str = "" : i = 0

        Do

            str = str + radical.Text + t(i) + vbNewLine
            i = i + 1
        Loop Until i = 3
        Conjugaison.Text = str

        i = 1  ' Utilisation de instr
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then
                Exit While
            End If
            ' Five characters before each line feed, matching the five-character endings.
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red
        End While
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click

        Dim str As String
        Dim i As Integer

        ' Past simple endings are padded to five characters to match the Select(i-6, 5) below.
        Dim t() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}

        str = "" : i = 0


        Do
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                str = str + pronom(6) + vbTab + radical.Text + t(i) + vbNewLine
            Else
                str = str + pronom(i) + vbTab + radical.Text + t(i) + vbNewLine
            End If
            i = i + 1
        Loop Until i = 6
        Conjugaison.Text = str

        i = 1  ' Utilisation de instr
        While i <> 0
            i = InStr(i + 1, Conjugaison.Text, vbLf)

            If i = 0 Then
                Exit While
            End If
            Conjugaison.Select(i - 6, 5)
            Conjugaison.SelectionColor = Color.Red

        End While
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim str As String
        Dim i As Integer

        ' Present forms of avoir in person order; each line is pronoun, auxiliary, then the
        ' participle, with nothing colored.
        Dim auxiliaire() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' Every auxiliary in these compound tenses starts with a vowel, so the elided "j' " is
        ' always used and premiereL is not consulted.
        Dim pronoms() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        str = "" : i = 0

        Do
            str = str + pronoms(i) + vbTab + auxiliaire(i) + participe.Text + vbNewLine
            i = i + 1

        Loop Until i = 6

        Conjugaison.Text = str

    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim str As String
        Dim i As Integer

        ' Imperfect of avoir, giving the pluperfect when joined with the participle.
        Dim auxiliaire() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronoms() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        str = "" : i = 0

        Do
            str = str + pronoms(i) + vbTab + auxiliaire(i) + participe.Text + vbNewLine
            i = i + 1

        Loop Until i = 6

        Conjugaison.Text = str
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim str As String
        Dim i As Integer

        ' Past simple of avoir, giving the past anterior.
        Dim auxiliaire() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronoms() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        str = "" : i = 0

        Do
            str = str + pronoms(i) + vbTab + auxiliaire(i) + participe.Text + vbNewLine
            i = i + 1

        Loop Until i = 6

        Conjugaison.Text = str
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim str As String
        Dim i As Integer

        ' Future of avoir, giving the future perfect.
        Dim auxiliaire() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronoms() As String = {"j' " + vbTab + vbTab, "tu " + vbTab + vbTab, "il, elle, on ", "nous " + vbTab, "vous " + vbTab, "ils, elles " + vbTab}

        str = "" : i = 0

        Do
            str = str + pronoms(i) + vbTab + auxiliaire(i) + participe.Text + vbNewLine
            i = i + 1

        Loop Until i = 6

        Conjugaison.Text = str
    End Sub
    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click


    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged

        ' The stem drops the last four letters, so "boire" gives "b" and the participle "bu"; an
        ' item shorter than four characters makes Substring throw.
        infinitif.Text = Verbes.SelectedItem.ToString : radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "u"
        ' Saved for the elision test in the simple-tense handlers.
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub

    ''' <summary>
    ''' Last value of Aconjuguer applied on activation.
    ''' </summary>
    Dim dernierAconjuguer As String

    Private Sub TroisiemeBoire_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Activated fires each time the form regains focus. Aconjuguer is applied only when it
        ' differs from the last value applied, so a verb picked in Verbes is kept on return; a
        ' new value recomputes the stem, participle and first letter.
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        ' Same derivation as in Verbes_SelectedIndexChanged; the two must stay in step or the
        ' tables would differ by entry path.
        infinitif.Text = Aconjuguer : radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 4)
        participe.Text = radical.Text + "u"
        premiereL = infinitif.Text.Substring(0, 1)

    End Sub
End Class
