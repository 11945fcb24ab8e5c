' Declares the COM interop types that let managed code drive a quoting host through its automation
' object. Callers hold Application, use DocFunctions to check for and read the open document, and
' use ItemFunctions to add lines and set their fields. The two enums supply the numeric codes
' those calls take. TypeIdentifier marks each type as a local type-equivalent definition matched
' to the host's by its Guid.
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal

Namespace QuoteWerks
    ''' <summary>
    ''' Each line type is a single bit from 1 to 128, and no member takes 32. The value is passed as
    ''' lLineType to AddLineItemToDocument.
    ''' </summary>
    <Guid("7AE0CC23-1466-11D8-862D-0002B387F5BC")> _
    <TypeIdentifier("a612fade-1457-11d8-862d-0002b387f5bc", "QuoteWerks.qwLineTypeConstants")> _
    Public Enum qwLineTypeConstants
        qwLineTypeProductService = 1
        qwLineTypeComment = 2
        qwLineTypeSubTotal = 4
        qwLineTypeGroupHeader = 8
        qwLineTypeRunningSubTotal = 16
        qwLineTypePercentdiscount = 64
        qwLineTypePercentCharge = 128
    End Enum


    ''' <summary>
    ''' Attributes combine with Or and travel as an Integer, so HidePrice Or DontPrint passes 6 and
    ''' GroupMember Or Option passes 24.
    ''' </summary>
    <TypeIdentifier("a612fade-1457-11d8-862d-0002b387f5bc", "QuoteWerks.qwLineAttributeConstants")> _
    <Guid("7AE0CC24-1466-11D8-862D-0002B387F5BC")> _
    Public Enum qwLineAttributeConstants
        ''' <summary>
        ''' Zero means no attribute bits are set.
        ''' </summary>
        qwLineAttributeNone = 0
        qwLineAttributeExclude = 1
        qwLineAttributeHidePrice = 2
        qwLineAttributeDontPrint = 4
        qwLineAttributeGroupMember = 8
        qwLineAttributeOption = 16
        qwLineAttributeAltIsOverided = 32
        qwLineAttributePrintPicture = 64
        qwLineAttributeIsRecurring = 128
        qwLineAttributeSelectedOption = 256
    End Enum

    ''' <summary>
    ''' ComImport without an InterfaceType attribute makes these dual interfaces called early-bound
    ''' through vtable slots, so members keep their declaration order.
    ''' </summary>
    <ComImport()> _
    <Guid("A7A843DB-3DCC-41BC-85E4-6B3664BD2EC7")> _
    <TypeIdentifier()> _
    Public Interface _Application
        ''' <summary>
        ''' The DispId identifies the member for late-bound IDispatch calls, and the message string
        ''' is marshaled as a BSTR.
        ''' </summary>
        <DispId(1610809438)> _
        Sub SetStatusBarMessage(<[In](), MarshalAs(UnmanagedType.BStr)> ByVal sMessage As String, <[In](), [Optional]()> ByVal bBeep As Boolean, <[In](), [Optional]()> ByVal bLogInHistory As Boolean)

        ''' <summary>
        ''' MarshalAs Interface hands back the host's object as the DocFunctions interface rather
        ''' than as a plain object.
        ''' </summary>
        <DispId(1745027143)> _
        ReadOnly Property DocFunctions() As <MarshalAs(UnmanagedType.Interface)> QuoteWerks.DocFunctions

        <DispId(1745027142)> _
        ReadOnly Property ItemFunctions() As <MarshalAs(UnmanagedType.Interface)> QuoteWerks.ItemFunctions
    End Interface

    ''' <summary>
    ''' The interface over _Application that callers hold. It shares _Application's Guid, as an
    ''' embedded coclass interface does.
    ''' </summary>
    <ComImport()> _
    <Guid("A7A843DB-3DCC-41BC-85E4-6B3664BD2EC7")> _
    <TypeIdentifier()> _
    Public Interface Application
        Inherits _Application
    End Interface

    ''' <summary>
    ''' Only the members this utility calls. The host's type library was not at hand, so this Guid
    ''' and the one of ItemFunctions are placeholders, not the host's.
    ''' </summary>
    <ComImport()> _
    <Guid("8469891A-FE11-4EE8-8525-0E8E9CD163E8")> _
    <TypeIdentifier()> _
    Public Interface DocFunctions
        ''' <summary>
        ''' -1 when no document is open.
        ''' </summary>
        Function GetActiveDocumentIndex() As Integer

        ''' <summary>
        ''' The field name picks which header value comes back, always as a String.
        ''' </summary>
        Function GetDocumentHeaderValue(ByVal sFieldName As String) As String

        Sub DocumentRecalculate()
    End Interface

    ''' <summary>
    ''' lLineAttributes is typed Integer rather than the enum so combined flags such as 10
    ''' (GroupMember Or HidePrice) pass unchanged.
    ''' </summary>
    <ComImport()> _
    <Guid("837C4C46-3A16-4715-AF74-1BC275A92D6A")> _
    <TypeIdentifier()> _
    Public Interface ItemFunctions
        ''' <summary>
        ''' Returns the index of the new line.
        ''' </summary>
        Function AddLineItemToDocument(ByVal dQtyBase As Double, ByVal sDescription As String, ByVal dCost As Double, ByVal dPrice As Double, ByVal dList As Double, ByVal sPriceModifier As String, ByVal sManufacturer As String, ByVal sManufacturerPartNumber As String, ByVal sVendor As String, ByVal bTaxable As Boolean, ByVal lLineType As qwLineTypeConstants, ByVal lLineAttributes As Integer, ByVal bReserved As Boolean, ByVal lReserved As Integer) As Integer

        ''' <summary>
        ''' lLineIndex is the value AddLineItemToDocument returns, and every field value is passed
        ''' as text whatever its type.
        ''' </summary>
        Sub LineItemSetValue(ByVal lLineIndex As Integer, ByVal sFieldName As String, ByVal sValue As String)
    End Interface

End Namespace
