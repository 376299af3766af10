' Declares an empty SPs class in the DALIMAGENS namespace.
Option Strict Off
Option Explicit On

Imports SubSonic
Imports SubSonic.Utilities

Namespace DALIMAGENS
Public Class SPs

End Class
End Namespace
