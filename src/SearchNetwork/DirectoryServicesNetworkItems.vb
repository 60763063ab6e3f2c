Imports System.DirectoryServices
Namespace SearchNetwork
Public Class DirectoryServicesNetworkItems
    ' Méthode qui liste tous les noms d'ordinateurs du domaine passé en paramètre.
    Shared Function GetComputers(ByVal Network As String) As String()
        ' Objet List qui permet de stocker les noms d'ordinateurs.
        Dim l As New List(Of String)
        ' Objet DirectoryEntry qui identifie le domaine.
        Using de As New DirectoryEntry("LDAP://" & Network)
        ' Objet DirectorySearcher qui permet la recherche dans le domaine.
        Using ds As New DirectorySearcher(de)
        ' On donne une condition à la recherche directory.
        ds.Filter = "(objectClass=computer)"

        ' Each name keeps its "CN=" prefix; when nothing matches, an empty array is returned.
        Using results As SearchResultCollection = ds.FindAll
        For Each sr As SearchResult In results
            ' On ajoute le nom de l'ordinateur trouvé dans la liste.
            Using entry As DirectoryEntry = sr.GetDirectoryEntry
                l.Add(entry.Name.ToString)
            End Using
        Next
        End Using
        End Using
        End Using

        ' On retourne la liste sous forme de tableau.
        Return l.ToArray
    End Function
End Class
End Namespace
