<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user does: the windows are the program's own default
''' instances, reached by name.
''' </summary>
Module Fenetres

    ''' <summary>The window of that name, as the program's code reaches it.</summary>
    Function FenetreNommee(ByVal nom As String) As Form
        Return CType(CallByName(MyProject.Forms, nom, CallType.Get), Form)
    End Function

    ''' <summary>
    ''' The main window, shown, with every other window closed as at the program's start, so that
    ''' no list still holds an earlier test's choice.
    ''' </summary>
    Function Principale() As Conjugaisons
        For Each fenetre In Application.OpenForms.Cast(Of Form).ToList
            If fenetre IsNot MyProject.Forms.Conjugaisons Then fenetre.Close()
        Next
        MyProject.Forms.Conjugaisons.Show()
        Return MyProject.Forms.Conjugaisons
    End Function

    ''' <summary>The control of that name in the window.</summary>
    Function Controle(ByVal fenetre As Form, ByVal nom As String) As Control
        Return fenetre.Controls.Find(nom, True)(0)
    End Function

    Sub Cliquer(ByVal fenetre As Form, ByVal bouton As String)
        CType(Controle(fenetre, bouton), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Under Xvfb no window manager hands the focus around, so this raises Activated as a click on
    ''' the window does.
    ''' </summary>
    Sub Activer(ByVal fenetre As Form)
        GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(fenetre, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Picks the entry of the list, as a click on it does.</summary>
    Sub Choisir(ByVal liste As ComboBox, ByVal entree As String)
        liste.SelectedIndex = liste.Items.IndexOf(entree)
    End Sub

    ''' <summary>Activates the window, clicks one tense button and reads the Conjugaison box.</summary>
    Function Temps(ByVal fenetre As Form, ByVal bouton As String) As String()
        Activer(fenetre)
        Cliquer(fenetre, bouton)
        Return Lignes(Controle(fenetre, "Conjugaison").Text)
    End Function

    ''' <summary>The box's lines, each run of tabs and spaces made one space, "j' " written "j'".</summary>
    Function Lignes(ByVal texte As String) As String()
        Dim resultat As New List(Of String)
        For Each ligne In texte.Split(New Char() {ChrW(10), ChrW(13)}, StringSplitOptions.RemoveEmptyEntries)
            If ligne.Trim <> "" Then resultat.Add(Regex.Replace(ligne, "\s+", " ").Trim.Replace("j' ", "j'"))
        Next
        Return resultat.ToArray
    End Function

    ''' <summary>"Troisieme" and the model with its accents dropped, as the windows are named.</summary>
    Function FenetreDuModele(ByVal modele As String) As String
        Dim nom As New StringBuilder
        For Each c In modele.Normalize(NormalizationForm.FormD)
            If Globalization.CharUnicodeInfo.GetUnicodeCategory(c) <> Globalization.UnicodeCategory.NonSpacingMark Then nom.Append(c)
        Next
        Return "Troisieme" & UCase(nom.ToString.Substring(0, 1)) & nom.ToString.Substring(1)
    End Function
End Module
