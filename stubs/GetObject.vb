' Stand-in for Microsoft.VisualBasic's GetObject, which under Mono throws "Cannot create ActiveX
' component." for every class. With no path it makes the class through CreateObject, so it fails,
' as GetObject does, when the class can't run. Being a module of the global namespace, it is found
' before the project's imports.
Public Module RunningObjects
    Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
        If PathName Is Nothing Then Return CreateObject([Class])
        Return Interaction.GetObject(PathName, [Class])
    End Function
End Module
