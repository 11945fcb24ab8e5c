' Stand-in for the CynoNex web service, which can't be had here. It hosts the program's own
' IService contract (src/PelraRen/CynoNex/Reference.vb) over basicHttpBinding at the address that
' the client endpoint in the program's App.config points at (this project builds with that file as
' its own config), and answers GetActiveProducts with the products in a data file, read anew on
' each call: the file that CYNONEX_PRODUCTS names, else products.xml beside the program.
Imports System.Configuration
Imports System.IO
Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports System.ServiceModel.Configuration
Imports PelraRen.CynoNex

Namespace CynoNex
    Public Class ProductService
        Implements IService

        Public Function GetActiveProducts() As MyProduct() Implements IService.GetActiveProducts
            Dim sDataFile As String = Environment.GetEnvironmentVariable("CYNONEX_PRODUCTS")
            If String.IsNullOrEmpty(sDataFile) Then
                sDataFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "products.xml")
            End If
            Using oStream As Stream = File.OpenRead(sDataFile)
                Return CType(New DataContractSerializer(GetType(MyProduct())).ReadObject(oStream), MyProduct())
            End Using
        End Function
    End Class

    Module Program
        Sub Main()
            Dim oClient As ClientSection = CType(ConfigurationManager.GetSection("system.serviceModel/client"), ClientSection)
            Using oHost As New ServiceHost(GetType(ProductService))
                oHost.AddServiceEndpoint(GetType(IService), New BasicHttpBinding(), oClient.Endpoints(0).Address)
                oHost.Open()
                Console.WriteLine("CynoNex stand-in listening at " & oClient.Endpoints(0).Address.ToString())
                Threading.Thread.Sleep(Threading.Timeout.Infinite)
            End Using
        End Sub
    End Module
End Namespace
