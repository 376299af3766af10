Imports System.Runtime.CompilerServices

Namespace Global.GalmelioMais.Core.Extensions

    Public Module Strings
        ''' <summary>String.Format with this text as the format.</summary>
        <Extension()>
        Public Function FormatWith(ByVal format As String, ByVal ParamArray args() As Object) As String
            ' Passes args through to String.Format, so a placeholder index with no matching
            ' argument throws FormatException, while unused arguments are ignored.
            Return String.Format(format, args)
        End Function
    End Module

End Namespace
