' Stand-in for the Microsoft Jet (Access) OLE DB data adapter (OleDbDataAdapter). Fill runs its
' SelectCommand, a JetCommand, and fills one table from the reader that command returns.
Public Class JetDataAdapter
	Inherits DbDataAdapter

End Class
