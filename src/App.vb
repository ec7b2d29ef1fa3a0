''' <summary>
''' Holds five shared string-to-integer dictionaries visible across the assembly; none has an
''' initializer, so each stays Nothing until assigned.
''' </summary>
Friend Class App
    Friend Shared TabPorte As Dictionary(Of String, Integer)
    Friend Shared TabProdNew As Dictionary(Of String, Integer)
    Friend Shared TabMagazz As Dictionary(Of String, Integer)
    Friend Shared IdxLettoreTreeViewstrut As Dictionary(Of String, Integer)
    Friend Shared TabBancoProdNew As Dictionary(Of String, Integer)
End Class
