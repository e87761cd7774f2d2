' Stand-in for Microsoft.VisualBasic's GetObject, compiled into the program: the run-time library
' here cannot attach to a running instance. AutoCAD counts as running while ACAD_DRAWING is set;
' then the stand-in AutoCAD is created by its ProgId, else this fails as GetObject does.
Module GetObjectStandIn

    Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("ACAD_DRAWING")) Then
            Throw New Exception("Cannot create ActiveX component.")
        End If
        Return CreateObject([Class])
    End Function

End Module
