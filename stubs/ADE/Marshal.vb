' Stand-in for COM activation and release, which Mono does not have. The form's calls
' Marshal.GetTypeFromCLSID and ReleaseComObject bind to this global module before their Imports.
Imports System.Runtime.InteropServices

Public Module Marshal
    ''' <summary>
    ''' The stand-in class whose Guid attribute is clsid; none throws "class not registered".
    ''' </summary>
    Public Function GetTypeFromCLSID(ByVal clsid As Guid) As Type
        For Each t As Type In GetType(Marshal).Assembly.GetTypes()
            Dim attr As GuidAttribute = CType(Attribute.GetCustomAttribute(t, GetType(GuidAttribute)), GuidAttribute)
            If attr IsNot Nothing AndAlso New Guid(attr.Value) = clsid Then Return t
        Next
        Throw New COMException("Class not registered", &H80040154)
    End Function

    ''' <summary>
    ''' A managed stand-in holds no COM reference count.
    ''' </summary>
    Public Function ReleaseComObject(ByVal o As Object) As Integer
        Return 0
    End Function
End Module
