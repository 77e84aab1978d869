' Declares the empty idcMainY class in the draleLia namespace.
Namespace draleLia
Public Class idcMainY
End Class
End Namespace
