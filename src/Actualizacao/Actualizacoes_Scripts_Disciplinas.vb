' Declares this class with only an empty public constructor and no state.
Imports SubSonic
Imports InovarMais.Core


Namespace Actualizacao
Partial Public Class Actualizacoes_Scripts_Disciplinas
	
	#Region "Constructors"
    ''' <summary>
    ''' The attribute makes the debugger step over this constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
    End Sub
    #End Region	
		
End Class
End Namespace
