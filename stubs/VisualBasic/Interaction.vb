' Stand-in for the one member of the Visual Basic run-time library that fails under Mono:
' GetObject with no path, which on Windows attaches to the running instance of a program and here
' throws "Cannot create ActiveX component". App.vbproj compiles this file into the program when the
' build is not on Windows, so that frmMain's unchanged GetObject calls reach it before the
' library's. It hands on to the library's GetObject with an empty path, which makes the class of
' the program whose ProgId fits.
Namespace PelraRen
    Module Interaction
        Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
            Return Microsoft.VisualBasic.Interaction.GetObject(If(PathName, ""), [Class])
        End Function
    End Module
End Namespace
