''' <summary>
''' Shows conjugation tables for verbs that follow the connaître pattern. Both the Activated handler
''' and the Verbes list set infinitif, then derive from it the stem in radical, the participle in
''' participe and the first letter in premiereL, and every tense button reads those fields.
''' Simple-tense buttons build each line from a pronoun, the stem and a fixed-width ending, then
''' colour each ending red by its offset before the line feed. Compound-tense buttons build each
''' line from a pronoun, a form of avoir and the participle, with no colouring.
''' </summary>
Public Class TroisiemeConnaitre

  'declaration des variables globales locales
  Dim premiereL As String
  Dim dernierAconjuguer As String
  ''' <summary>
  ''' Index 6 holds the elided j' form, used only for the first person when the verb starts with a
  ''' vowel; the tabs pad pronouns of different lengths.
  ''' </summary>
  Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}

  Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
    Dim Conjug As String
    ' Each ending is space-padded to exactly seven characters; the colouring loop below relies on
    ' that width, so any changed ending must keep it.
    Dim verb() As String = {"ais    ", "ais    ", "aît    ", "aissons", "aissez ", "aissent"}
    'ajout du radical pour chaque pronom
    Dim i As Integer
    Conjug = ""
    For i = 0 To 5
      ' Only the first row (i = 0) swaps je for j', and only when premiereL is a, e, i, o, u or é:
      ' apparaître gives premiereL a, the stem appar, and a first line of j' then apparais.
      If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
        Conjug = Conjug & pronom(6) & vbTab & radical.Text & verb(i) & vbCrLf
      Else
        Conjug = Conjug & pronom(i) & vbTab & radical.Text & verb(i) & vbCrLf
      End If
    Next
    'ajout des conjugaisons au formulaire
    Conjugaison.Text = Conjug
    'affectation de la couleur rouge à la terminaison
    Dim b As Integer = 1
    ' b starts at 1, and each InStr search begins one past the last line feed found; the loop
    ' stops when InStr returns 0 after the last line.
    While b <> 0
      b = InStr(b + 1, Conjugaison.Text, vbLf)
      If b = 0 Then Exit While
      ' InStr is 1-based and Select is 0-based, so b - 8 is the start of the seven characters just
      ' before the line feed at position b; with b = 20 the selection covers indices 12 to 18.
      Conjugaison.Select(b - 8, 7)
      Conjugaison.SelectionColor = Color.Red
    End While
  End Sub

  Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
    Dim Conjug As String
    ' Imperfect endings are padded to nine characters, which matches the Select(b - 10, 9) offset
    ' below.
    Dim verb() As String = {"aissais  ", "aissais  ", "aissait  ", "aissions ", "aissiez  ", "aissaient"}
    'ajout du radical pour chaque pronom
    Dim i As Integer
    Conjug = ""
    For i = 0 To 5
      If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
        Conjug = Conjug & pronom(6) & vbTab & radical.Text & verb(i) & vbCrLf
      Else
        Conjug = Conjug & pronom(i) & vbTab & radical.Text & verb(i) & vbCrLf
      End If
    Next
    'ajout des conjugaisons au formulaire
    Conjugaison.Text = Conjug
    'affectation de la couleur rouge à la terminaison
    Dim b As Integer = 1
    While b <> 0
      b = InStr(b + 1, Conjugaison.Text, vbLf)
      If b = 0 Then Exit While
      Conjugaison.Select(b - 10, 9)
      Conjugaison.SelectionColor = Color.Red
    End While

  End Sub

  Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click
    Dim Conjug As String
    ' Future endings are seven characters again, so colouring uses the same b - 8, 7 offset as the
    ' present.
    Dim verb() As String = {"aîtrai ", "aîtras ", "aîtra  ", "aîtrons", "aîtrez ", "aîtront"}
    'ajout du radical pour chaque pronom
    Dim i As Integer
    Conjug = ""
    For i = 0 To 5
      If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
        Conjug = Conjug & pronom(6) & vbTab & radical.Text & verb(i) & vbCrLf
      Else
        Conjug = Conjug & pronom(i) & vbTab & radical.Text & verb(i) & vbCrLf
      End If
    Next
    'ajout des conjugaisons au formulaire
    Conjugaison.Text = Conjug
    'affectation de la couleur rouge à la terminaison
    Dim b As Integer = 1
    While b <> 0
      b = InStr(b + 1, Conjugaison.Text, vbLf)
      If b = 0 Then Exit While
      Conjugaison.Select(b - 8, 7)
      Conjugaison.SelectionColor = Color.Red
    End While

  End Sub

  Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
    Dim Conjug As String
    ' There are only three imperative forms (tu, nous, vous), so the loop runs 0 to 2 and adds no
    ' pronoun.
    Dim verb() As String = {"ais    ", "aissons", "aissez "}
    'ajout du radical pour chaque pronom
    Dim i As Integer
    Conjug = ""
    For i = 0 To 2
      Conjug = Conjug & radical.Text & verb(i) & vbCrLf
    Next
    'ajout des conjugaisons au formulaire
    Conjugaison.Text = Conjug
    'affectation de la couleur rouge à la terminaison
    Dim b As Integer = 1
    While b <> 0
      b = InStr(b + 1, Conjugaison.Text, vbLf)
      If b = 0 Then Exit While
      Conjugaison.Select(b - 8, 7)
      Conjugaison.SelectionColor = Color.Red
    End While

  End Sub

  Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
    Dim Conjug As String
    ' Passé simple endings are padded to five characters, hence Select(b - 6, 5) below.
    Dim verb() As String = {"us   ", "us   ", "ut   ", "ûmes ", "ûtes ", "urent"}
    Dim i As Integer
    Conjug = ""
    For i = 0 To 5
      If ((premiereL = "a") Or (premiereL = "e") Or (premiereL = "i") Or (premiereL = "o") Or (premiereL = "u") Or (premiereL = "é")) And i = 0 Then
        Conjug = Conjug & pronom(6) & vbTab & radical.Text & verb(i) & vbCrLf
      Else
        Conjug = Conjug & pronom(i) & vbTab & radical.Text & verb(i) & vbCrLf
      End If
    Next
    'ajout des conjugaisons au formulaire
    Conjugaison.Text = Conjug
    'affectation de la couleur rouge à la terminaison
    Dim b As Integer = 1
    While b <> 0
      b = InStr(b + 1, Conjugaison.Text, vbLf)
      If b = 0 Then Exit While
      Conjugaison.Select(b - 6, 5)
      Conjugaison.SelectionColor = Color.Red
    End While

  End Sub

  Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
    ' The auxiliary avoir is joined with participe. Every auxiliary here starts with a vowel, so
    ' pronomC always opens with j', and no vowel test or colouring is done.
    Dim verb() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
    Dim pronomC() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
    Dim Conjug As String
    Dim i As Integer
    Conjug = ""
    For i = 0 To 5
      Conjug = Conjug & pronomC(i) & vbTab & verb(i) & participe.Text & vbCrLf
    Next
    Conjugaison.Text = Conjug
  End Sub
  Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
    ' This uses the same layout as the passé composé, but with the imperfect of avoir.
    Dim verb() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
    Dim pronomC() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
    Dim Conjug As String
    Dim i As Integer
    Conjug = ""
    For i = 0 To 5
      Conjug = Conjug & pronomC(i) & vbTab & verb(i) & participe.Text & vbCrLf
    Next
    Conjugaison.Text = Conjug
  End Sub
  Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
    ' This uses the same layout, but with the passé simple of avoir.
    Dim verb() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
    Dim pronomC() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
    Dim Conjug As String
    Dim i As Integer
    Conjug = ""
    For i = 0 To 5
      Conjug = Conjug & pronomC(i) & vbTab & verb(i) & participe.Text & vbCrLf
    Next
    Conjugaison.Text = Conjug
  End Sub
  Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
    ' This uses the same layout, but with the future of avoir.
    Dim verb() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
    Dim pronomC() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
    Dim Conjug As String
    Dim i As Integer
    Conjug = ""
    For i = 0 To 5
      Conjug = Conjug & pronomC(i) & vbTab & verb(i) & participe.Text & vbCrLf
    Next
    Conjugaison.Text = Conjug
  End Sub

  Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click

  End Sub

  Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
    'initiation a partir de la liste des verbes s'ils sont diffferents de connaître
    infinitif.Text = Verbes.SelectedItem.ToString
    ' The stem drops the last five characters of the infinitive, so connaître (9 characters) gives
    ' conn and the participle connu. An item shorter than five characters makes Substring throw.
    radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
    participe.Text = radical.Text & "u"
    premiereL = infinitif.Text.Substring(0, 1)
  End Sub

  Private Sub TroisiemeConnaitre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    ' This runs each time the form is activated. It resets the verb to Aconjuguer only when it has
    ' changed since it was last applied, so a choice made in Verbes is kept.
    If Aconjuguer = dernierAconjuguer Then Exit Sub
    ' The value is recorded before it is applied, so later activations skip the reset until
    ' Aconjuguer changes.
    dernierAconjuguer = Aconjuguer
    infinitif.Text = Aconjuguer
    ' This is the same derivation as in Verbes_SelectedIndexChanged. The two must stay identical
    ' so the tense buttons behave the same whichever way the verb was chosen.
    radical.Text = infinitif.Text.Substring(0, Len(infinitif.Text) - 5)
    participe.Text = radical.Text & "u"
    premiereL = infinitif.Text.Substring(0, 1)
  End Sub
End Class
