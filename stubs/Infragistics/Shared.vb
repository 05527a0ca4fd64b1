' Stand-in for Infragistics.Shared: base classes of keyed sub-objects.
Namespace Infragistics.Shared
    Public Class KeyedSubObjectBase
        Public Property Key As String = ""
        Public Property Tag As Object
    End Class
End Namespace
