Imports SubSonic

Namespace DAL
	
Partial Public Class Alineas
        Inherits RecordBase(Of Alineas)
#Region " Overrides "
	
#End Region
	
End Class
End Namespace
