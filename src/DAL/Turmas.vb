Imports SubSonic

Namespace DAL
	Partial Public Class Turmas
        Inherits RecordBase(Of Turmas)
#Region " Overrides "
	
#End Region
End Class
		
	
End Namespace
