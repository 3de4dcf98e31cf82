''' <summary>
''' A form that builds French conjugation tables for a verb whose stem is its infinitive minus the
''' last five characters, and writes them into the RichTextBox Conjugaison.
''' Verbes_SelectedIndexChanged, or Activated when ModuleTroisiemeGroupe.Aconjuguer has changed,
''' sets the shared state: radical.Text, participe.Text and premiereL. A tense button must be
''' clicked after that state is set. Simple-tense handlers join each pronoun, the stem and a fixed
''' ending, then color each ending red. Compound-tense handlers join a pronoun, a form of avoir and
''' the participle, with no coloring.
''' </summary>
Public Class TroisiemeBouillir
	''' <summary>
	''' First character of the infinitive; the vowels a, e, i, o, u or é switch the first person to
	''' the elided pronoun. Uppercase or other accented letters do not match.
	''' </summary>
	Dim premiereL As String
	''' <summary>
	''' Last ModuleTroisiemeGroupe.Aconjuguer value applied by Activated, so an unchanged value is
	''' not reloaded over the user's Verbes choice.
	''' </summary>
	Dim dernierAconjuguer As String
	''' <summary>
	''' Indices 0 to 5 are the six persons, padded with tabs so the stems line up in a column; index
	''' 6 replaces index 0 before a vowel.
	''' </summary>
	Dim pronom() As String = {"je " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab, "j' " & vbTab & vbTab}
	Private Sub present_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles present.Click
		' Every ending is padded to exactly six characters, because the red highlight below
		' selects a fixed width from the end of each line.
		Dim pronom1() As String = {"s     ", "s     ", "t     ", "illons", "illez ", "illent"}
		Dim ligne As String = ""
		Dim i As Integer = 0
		Do While i <= 5
			' Only the first person (i = 0) can take the elided pronoun. Every other row uses
			' pronom(i).
			If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
				ligne = ligne & pronom(6) & vbTab & radical.Text & pronom1(i) & vbCrLf
			Else
				ligne = ligne & pronom(i) & vbTab & radical.Text & pronom1(i) & vbCrLf
			End If
			i = i + 1
		Loop
		Conjugaison.Text = ligne
		' Highlight pass: InStr is 1-based and finds each LF in turn. The RichTextBox keeps only
		' the LF of each vbCrLf, so a line of 20 characters puts its LF at 21, and Select(14, 6)
		' covers 0-based 14 to 19, its last six characters.
		Dim position As Integer = 1
		Do While position <> 0
			position = InStr(position + 1, Conjugaison.Text, Chr(10))
			If position <> 0 Then
				' The width 6 must match the ending padding; a longer or shorter ending would
				' color the wrong characters.
				Conjugaison.Select(position - 7, 6)
				Conjugaison.SelectionColor = Color.Red
			Else
				Exit Do
			End If
		Loop
	End Sub

	Private Sub imparfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imparfait.Click
		' Imparfait endings are padded to eight characters, hence Select(position - 9, 8) below.
		Dim pronom1() As String = {"illais  ", "illais  ", "illait  ", "illions ", "illiez  ", "illaient"}
		Dim ligne As String = ""
		Dim i As Integer = 0
		Do While i <= 5
			If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
				ligne = ligne & pronom(6) & vbTab & radical.Text & pronom1(i) & vbCrLf
			Else
				ligne = ligne & pronom(i) & vbTab & radical.Text & pronom1(i) & vbCrLf
			End If
			i = i + 1
		Loop
		Conjugaison.Text = ligne
		Dim position As Integer = 1
		Do While position <> 0
			position = InStr(position + 1, Conjugaison.Text, Chr(10))
			If position <> 0 Then
				Conjugaison.Select(position - 9, 8)
				Conjugaison.SelectionColor = Color.Red
			Else
				Exit Do
			End If
		Loop
	End Sub

	Private Sub futur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles futur.Click

		' Futur endings also use an eight-character width for the highlight.
		Dim pronom1() As String = {"illirai ", "illiras ", "illira  ", "illirons", "illirez ", "illiront"}
		Dim ligne As String = ""
		Dim i As Integer = 0
		Do While i <= 5
			If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
				ligne = ligne & pronom(6) & vbTab & radical.Text & pronom1(i) & vbCrLf
			Else
				ligne = ligne & pronom(i) & vbTab & radical.Text & pronom1(i) & vbCrLf
			End If
			i = i + 1
		Loop
		Conjugaison.Text = ligne
		Dim position As Integer = 1
		Do While position <> 0
			position = InStr(position + 1, Conjugaison.Text, Chr(10))
			If position <> 0 Then
				Conjugaison.Select(position - 9, 8)
				Conjugaison.SelectionColor = Color.Red
			Else
				Exit Do
			End If
		Loop
	End Sub

	Private Sub imperatif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imperatif.Click
		' Imperative has three rows and no pronouns, so each line is only stem plus a
		' six-character ending.
		Dim pronom1() As String = {"s     ", "illons", "illez "}
		Dim ligne As String = ""
		Dim i As Integer = 0
		Do While i <= 2
			ligne = ligne & radical.Text & pronom1(i) & vbCrLf
			i = i + 1
		Loop
		Conjugaison.Text = ligne
		Dim position As Integer = 1
		Do While position <> 0
			position = InStr(position + 1, Conjugaison.Text, Chr(10))
			If position <> 0 Then
				Conjugaison.Select(position - 7, 6)
				Conjugaison.SelectionColor = Color.Red
			Else
				Exit Do
			End If
		Loop
	End Sub

	Private Sub PasseSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseSimple.Click
		Dim ligne As String = ""
		Dim i As Integer = 0
		' Eight-character endings again, matching Select(position - 9, 8).
		Dim pronom1() As String = {"illis   ", "illis   ", "illit   ", "illîmes ", "illîtes ", "illirent"}
		Dim r As String = (radical.Text.Substring(0, Len(radical.Text) - 1))
		Do While i <= 5
			If (premiereL = "a" Or premiereL = "e" Or premiereL = "i" Or premiereL = "o" Or premiereL = "u" Or premiereL = "é") And i = 0 Then
				ligne = ligne & pronom(6) & vbTab & radical.Text & pronom1(i) & vbCrLf
			Else
				ligne = ligne & pronom(i) & vbTab & radical.Text & pronom1(i) & vbCrLf
			End If
			i = i + 1
		Loop
		Conjugaison.Text = ligne
		Dim position As Integer = 1
		Do While position <> 0
			position = InStr(position + 1, Conjugaison.Text, Chr(10))
			If position <> 0 Then
				Conjugaison.Select(position - 9, 8)
				Conjugaison.SelectionColor = Color.Red
			Else
				Exit Do
			End If
		Loop
	End Sub

	Private Sub PasseCompose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseCompose.Click
		' Compound tenses: pronoun, a present form of avoir, then participe.Text; this handler
		' colors nothing.
		Dim avoir() As String = {"ai ", "as ", "a ", "avons ", "avez ", "ont "}
		' The first person is always "j' " here, whatever premiereL is, since every form of avoir
		' in these tables starts with a vowel.
		Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
		Dim ligne As String = ""
		Dim i As Integer = 0
		Do While i <= 5
			ligne = ligne & pronom1(i) & vbTab & avoir(i) & participe.Text & vbCrLf
			i = i + 1
		Loop
		Conjugaison.Text = ligne
	End Sub

	Private Sub PlusParfait_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlusParfait.Click
		' Same layout as PasseCompose_Click, with the imperfect of avoir.
		Dim avoir() As String = {"avais ", "avais ", "avait ", "avions ", "aviez ", "avaient "}
		Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
		Dim ligne As String = ""
		Dim i As Integer = 0
		Do While i <= 5
			ligne = ligne & pronom1(i) & vbTab & avoir(i) & participe.Text & vbCrLf
			i = i + 1
		Loop
		Conjugaison.Text = ligne
	End Sub

	Private Sub PasseAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasseAnterieur.Click
		' Same layout, with the simple past of avoir.
		Dim avoir() As String = {"eus ", "eus ", "eut ", "eûmes ", "eûtes ", "eurent "}
		Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
		Dim ligne As String = ""
		Dim i As Integer = 0
		Do While i <= 5
			ligne = ligne & pronom1(i) & vbTab & avoir(i) & participe.Text & vbCrLf
			i = i + 1
		Loop
		Conjugaison.Text = ligne
	End Sub

	Private Sub FuturAnterieur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuturAnterieur.Click
		' Same layout, with the future of avoir.
		Dim avoir() As String = {"aurai ", "auras ", "aura ", "aurons ", "aurez ", "auront "}
		Dim pronom1() As String = {"j' " & vbTab & vbTab, "tu " & vbTab & vbTab, "il, elle, on ", "nous " & vbTab, "vous " & vbTab, "ils, elles " & vbTab}
		Dim ligne As String = ""
		Dim i As Integer = 0
		Do While i <= 5
			ligne = ligne & pronom1(i) & vbTab & avoir(i) & participe.Text & vbCrLf
			i = i + 1
		Loop
		Conjugaison.Text = ligne
	End Sub

	Private Sub radical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radical.Click
	End Sub

	Private Sub Verbes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verbes.SelectedIndexChanged
		infinitif.Text = Verbes.SelectedItem.ToString
		' Stem is the infinitive minus its last five characters; a 9-character infinitive gives a
		' 4-character stem. An infinitive under five characters makes Substring throw.
		Dim r As String = (infinitif.Text.Substring(0, Len(infinitif.Text) - 5))
		radical.Text = r
		' The participle is the stem plus "illi", read later by the compound-tense handlers.
		Dim participe1 As String = radical.Text & "illi"
		participe.Text = participe1
		Dim mot As String = infinitif.Text
		premiereL = (mot.Substring(0, 1))
	End Sub

	Private Sub TroisiemeBouillir_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
		' Activated fires each time the window regains focus. The verb picked in Verbes is
		' replaced only when ModuleTroisiemeGroupe.Aconjuguer has changed since last applied.
		If ModuleTroisiemeGroupe.Aconjuguer = dernierAconjuguer Then Exit Sub
		' Recorded before deriving, so the next activation with the same value exits at once.
		dernierAconjuguer = ModuleTroisiemeGroupe.Aconjuguer
		Me.infinitif.Text = ModuleTroisiemeGroupe.Aconjuguer
		' Repeats the derivation in Verbes_SelectedIndexChanged, but the Verbes selection itself
		' is left as it was.
		Dim r As String = (infinitif.Text.Substring(0, Len(infinitif.Text) - 5))
		radical.Text = r
		Dim participe1 As String = radical.Text & "illi"
		participe.Text = participe1
		Dim mot As String = infinitif.Text
		premiereL = (mot.Substring(0, 1))
	End Sub

End Class
