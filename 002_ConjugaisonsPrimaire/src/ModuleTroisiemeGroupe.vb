Module ModuleTroisiemeGroupe
    ''' <summary>
    ''' Infinitive this window shows on each activation; it needs at least four characters.
    ''' </summary>
    Public Aconjuguer As String
    Public listeVerbes As New List(Of String)
    Public indiceListe As Integer
End Module
