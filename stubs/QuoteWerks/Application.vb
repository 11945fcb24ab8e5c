' Stand-in for QuoteWerks, the quoting program that this utility drives through its automation
' interface; a host program, not rebuilt here. App.vbproj compiles this file into the program when
' the build is not on Windows, where GetObject(, "QuoteWerks.Application") makes it by its ProgId.
' QuoteWerks counts as running while the environment variable QUOTEWERKS_DOCUMENT is set. It names
' the document file: while the file exists it is the open document (index 0) and its Name=Value
' lines are its header values; while it doesn't, no document is open. Every instance shares the one
' running application's state. Each call that changes the document is printed on standard output
' and kept in Calls.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace QuoteWerks
    <ProgId("QuoteWerks.Application")> _
    Public Class StandIn
        Implements Application, DocFunctions, ItemFunctions

        Public Shared ReadOnly Calls As New List(Of String)
        Private Shared ReadOnly LineTotals As New List(Of Double)
        Private ReadOnly sDocument As String

        Public Sub New()
            sDocument = Environment.GetEnvironmentVariable("QUOTEWERKS_DOCUMENT")
            If String.IsNullOrEmpty(sDocument) Then
                Throw New COMException("QuoteWerks is not running.")
            End If
        End Sub

        Private Shared Sub Record(ByVal sCall As String, ByVal ParamArray oArgs() As Object)
            sCall = sCall & "(" & String.Join(", ", oArgs) & ")"
            SyncLock Calls
                Calls.Add(sCall)
            End SyncLock
            Console.WriteLine(sCall)
        End Sub

        Public Sub SetStatusBarMessage(ByVal sMessage As String, ByVal bBeep As Boolean, ByVal bLogInHistory As Boolean) Implements _Application.SetStatusBarMessage
            Record("SetStatusBarMessage", sMessage)
        End Sub

        Public ReadOnly Property DocFunctions() As DocFunctions Implements _Application.DocFunctions
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property ItemFunctions() As ItemFunctions Implements _Application.ItemFunctions
            Get
                Return Me
            End Get
        End Property

        Public Function GetActiveDocumentIndex() As Integer Implements DocFunctions.GetActiveDocumentIndex
            Return If(File.Exists(sDocument), 0, -1)
        End Function

        Public Function GetDocumentHeaderValue(ByVal sFieldName As String) As String Implements DocFunctions.GetDocumentHeaderValue
            For Each sLine As String In File.ReadAllLines(sDocument)
                If sLine.StartsWith(sFieldName & "=") Then
                    Return sLine.Substring(sFieldName.Length + 1)
                End If
            Next
            Return ""
        End Function

        Public Sub DocumentRecalculate() Implements DocFunctions.DocumentRecalculate
            Record("DocumentRecalculate", "total " & LineTotals.Sum())
        End Sub

        Public Function AddLineItemToDocument(ByVal dQtyBase As Double, ByVal sDescription As String, ByVal dCost As Double, ByVal dPrice As Double, ByVal dList As Double, ByVal sPriceModifier As String, ByVal sManufacturer As String, ByVal sManufacturerPartNumber As String, ByVal sVendor As String, ByVal bTaxable As Boolean, ByVal lLineType As qwLineTypeConstants, ByVal lLineAttributes As Integer, ByVal bReserved As Boolean, ByVal lReserved As Integer) As Integer Implements ItemFunctions.AddLineItemToDocument
            Record("AddLineItemToDocument", dQtyBase, sDescription, dCost, dPrice, dList, sPriceModifier, sManufacturer, sManufacturerPartNumber, sVendor, bTaxable, lLineType, lLineAttributes, bReserved, lReserved)
            LineTotals.Add(dQtyBase * dPrice)
            Return LineTotals.Count
        End Function

        Public Sub LineItemSetValue(ByVal lLineIndex As Integer, ByVal sFieldName As String, ByVal sValue As String) Implements ItemFunctions.LineItemSetValue
            Record("LineItemSetValue", lLineIndex, sFieldName, sValue)
        End Sub
    End Class
End Namespace
