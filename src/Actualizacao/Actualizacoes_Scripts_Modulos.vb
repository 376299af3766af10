' Gives this partial class a public parameterless constructor that does nothing.
Imports SubSonic.DataProviders

Namespace Actualizacao
Partial Public Class Actualizacoes_Scripts_Modulos

        ''' <summary>
        ''' The attribute makes the debugger step over this constructor.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
        End Sub

End Class

End Namespace
