''' <summary>
''' Shares one infinitive string that TroisiemePlaire loads on activation.
''' </summary>
Module ModuleTroisiemeGroupe
    Public Aconjuguer As String
End Module
