Imports System.Windows.Forms
Public Class TroisiemeConduire
    ''' <summary>
    ''' This holds the first letter of the current infinitive. The simple-tense handlers compare it
    ''' to decide whether the first person takes the elided pronoun.
    ''' </summary>
    Dim premiereL As String
    Dim dernierAconjuguer As String
    ''' <summary>
    ''' Indexes 0 to 5 are the six persons, and index 6 is the elided form used in place of index 0.
    ''' The tab counts line the stems up in one column.
    ''' </summary>
    Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

    Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
        Dim i As Integer
        Dim STR As String
        ' Every ending is padded to four characters so the fixed-length selection below colours
        ' exactly that ending. Changing a width means changing the Select arguments too.
        Dim Terminaison() As String = {"s   ", "s   ", "t   ", "sons", "sez ", "sent"}
        STR = ""
        For i = 0 To 5
            'si verbe commence par a,e,i,o,u,é
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                STR = STR & pronom(6) & vbTab & radical.Text & Terminaison(i) & vbNewLine
            Else
                STR = STR & pronom(i) & vbTab & radical.Text & Terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = STR

        'Mettre les terminaisons en rouges 
        Dim position As Integer = 1
        ' RichTextBox stores each line break as a single LF, so position is the 1-based position of a
        ' line's LF and the ending fills the four characters before it. For example, for
        ' "nous<TAB><TAB>condui" + "sons", Select(position - 5, 4) covers "sons".
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            'Sélection d'un intervalle
            Conjugaison.Select(position - 5, 4)
            'Colorisation de l'intervalle... 
            Conjugaison.SelectionColor = Color.Red
        Loop

    End Sub

    Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
        Dim i As Integer
        Dim STR As String
        ' The endings are padded to six characters to match Select(position - 7, 6) below.
        Dim Terminaison() As String = {"sais  ", "sais  ", "sait  ", "sions ", "siez  ", "saient"}
        STR = ""
        For i = 0 To 5
            'si verbe commence par a,e,i,o,u,é
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                STR = STR & pronom(6) & vbTab & radical.Text & Terminaison(i) & vbNewLine
            Else
                STR = STR & pronom(i) & vbTab & radical.Text & Terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = STR

        'Mettre les terminaisons en rouges 
        Dim position As Integer = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            'Sélection d'un intervalle
            Conjugaison.Select(position - 7, 6)
            'Colorisation de l'intervalle... 
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
        Dim i As Integer
        Dim STR As String
        Dim Terminaison() As String = {"rai ", "ras ", "ra  ", "rons", "rez ", "ront"}
        STR = ""
        For i = 0 To 5
            'si verbe commence par a,e,i,o,u,é
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                STR = STR & pronom(6) & vbTab & radical.Text & Terminaison(i) & vbNewLine
            Else
                STR = STR & pronom(i) & vbTab & radical.Text & Terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = STR

        'Mettre les terminaisons en rouges 
        Dim position As Integer = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            'Sélection d'un intervalle
            Conjugaison.Select(position - 5, 4)
            'Colorisation de l'intervalle... 
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
        Dim i As Integer
        Dim STR As String
        ' The imperative has only tu, nous and vous, with no pronouns, so each line is just the
        ' radical plus the ending.
        Dim Terminaison() As String = {"s   ", "sons", "sez "}
        STR = ""
        For i = 0 To 2
            STR = STR & radical.Text & Terminaison(i) & vbNewLine
        Next i
        Conjugaison.Text = STR

        'Mettre les terminaisons en rouges 
        Dim position As Integer = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            'Sélection d'un intervalle
            Conjugaison.Select(position - 5, 4)
            'Colorisation de l'intervalle... 
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
        Dim i As Integer
        Dim STR As String
        ' These are six characters each, matching Select(position - 7, 6). They are added to the full
        ' radical, so "condui" + "sis" gives "conduisis".
        Dim Terminaison() As String = {"sis   ", "sis   ", "sit   ", "sîmes ", "sîtes ", "sirent"}
        STR = ""
        For i = 0 To 5
            'si verbe commence par a,e,i,o,u,é
            If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
                STR = STR & pronom(6) & vbTab & radical.Text & Terminaison(i) & vbNewLine
            Else
                STR = STR & pronom(i) & vbTab & radical.Text & Terminaison(i) & vbNewLine
            End If
        Next i
        Conjugaison.Text = STR

        'Mettre les terminaisons en rouges 
        Dim position As Integer = 1
        Do While position <> 0
            position = InStr(position + 1, Conjugaison.Text, vbLf)
            If position = 0 Then Exit Do
            'Sélection d'un intervalle
            Conjugaison.Select(position - 7, 6)
            'Colorisation de l'intervalle... 
            Conjugaison.SelectionColor = Color.Red
        Loop
    End Sub

    Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
        Dim Aux() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
        ' The auxiliary avoir always starts with a vowel, so the first person here is always "j'"
        ' and premiereL is not checked.
        Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim STR As String
        STR = ""
        For i = 0 To 5
            STR = STR & pronom1(i) & vbTab & Aux(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = STR
    End Sub

    Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
        Dim Aux() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
        Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim STR As String
        STR = ""
        For i = 0 To 5
            STR = STR & pronom1(i) & vbTab & Aux(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = STR
    End Sub

    Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
        Dim Aux() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
        Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim STR As String
        STR = ""
        For i = 0 To 5
            STR = STR & pronom1(i) & vbTab & Aux(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = STR
    End Sub

    Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
        Dim Aux() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
        Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
        Dim i As Integer
        Dim STR As String
        STR = ""
        For i = 0 To 5
            STR = STR & pronom1(i) & vbTab & Aux(i) & participe.Text & vbNewLine
        Next i
        Conjugaison.Text = STR
    End Sub

    Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

    End Sub

    Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
        infinitif.Text = Verbes.SelectedItem.ToString
        ' Drops the final two letters, so "conduire" gives "condui" and the participle "conduit".
        ' An infinitive shorter than two characters makes Substring throw.
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "t"
        ' Enregistrer la premiere lettre du verbe à conjuguer
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub

    ''' <summary>
    ''' Runs every time the form becomes active. The verb is reset from Aconjuguer only when it has
    ''' changed since it was last applied, so a verb picked in the list is kept.
    ''' </summary>
    Private Sub TroisiemeConduire_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Aconjuguer = dernierAconjuguer Then Exit Sub
        dernierAconjuguer = Aconjuguer
        infinitif.Text = Aconjuguer
        radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 2)
        participe.Text = radical.Text & "t"
        ' Enregistrer la premiere lettre du verbe à conjuguer
        premiereL = infinitif.Text.Substring(0, 1)
    End Sub
End Class
