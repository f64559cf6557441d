' Stand-in for Marshal.ReleaseComObject, compiled in only where there is no COM (see README).
' Mono's own throws for every object that is not a real COM object, such as the Office stand-in's,
' so those are passed over; a real COM object is still handed to the framework's release.
Namespace Global.System.Runtime.InteropServices
    Friend NotInheritable Class Marshal
        Public Shared Function ReleaseComObject(o As Object) As Integer
            If o Is Nothing OrElse Not o.GetType().IsCOMObject Then Return 0
            Return CInt(GetType(Object).Assembly.GetType("System.Runtime.InteropServices.Marshal").GetMethod("ReleaseComObject").Invoke(Nothing, {o}))
        End Function
    End Class
End Namespace
