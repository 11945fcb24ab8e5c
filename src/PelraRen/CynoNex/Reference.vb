' Defines a WCF client for a service contract with one operation that returns an array of product
' records. IService declares the operation and the SOAP action names it travels under.
' ServiceClient derives from ClientBase and forwards each call through the channel that ClientBase
' builds from configuration. MyProduct is the data contract each returned element deserializes
' into. It keeps every value in a private backing field and raises PropertyChanged only when a
' setter receives a different value, so bound views follow changes, while ExtensionData holds any
' elements the contract does not declare.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization
Imports System.ServiceModel


Namespace PelraRen.CynoNex
    
    ''' <summary>
    ''' ConfigurationName is the key ClientBase uses to find the client endpoint in configuration,
    ''' so renaming it means renaming the endpoint's contract attribute too.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="CynoNex.IService")>  _
    Public Interface IService
        
        ''' <summary>
        ''' The dispatcher routes requests by the Action header, so both strings must stay identical
        ''' to the ones the service publishes for this operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetActiveProducts", ReplyAction:="http://tempuri.org/IService/GetActiveProductsResponse")>  _
        Function GetActiveProducts() As MyProduct()
    End Interface
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MyProduct", [Namespace]:="http://schemas.datacontract.org/2004/07/GetProductsService.HelperClasse"& _ 
        "s"),  _
     System.SerializableAttribute()>  _
    Partial Public Class MyProduct
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps binary serialization from writing this field. The
        ''' DataContractSerializer fills it through IExtensibleDataObject with elements this class
        ''' lacks, so a round trip keeps them.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization of a stream that lacks this field succeed,
        ''' leaving the default; the same holds for each field below, so a string may be Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DescriptionField As String
        
        ''' <summary>
        ''' When the element is absent, Price stays 0 rather than failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceField As Decimal
        
        ''' <summary>
        ''' An absent ProductId leaves Guid.Empty, which a caller cannot tell apart from a real
        ''' empty identifier.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProductIdField As System.Guid
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProductNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ProductTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VendorPartNumberField As String
        
        ''' <summary>
        ''' No change notification here, because the serializer sets this value directly during
        ''' deserialization.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember sits on the property, so the serializer reads and writes through this getter
        ''' and setter and names the element Description.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Description() As String
            Get
                Return Me.DescriptionField
            End Get
            Set
                ' ReferenceEquals compares instances, not text: assigning an equal string held in
                ' a different instance still stores it and raises the event, while Nothing over
                ' Nothing raises nothing.
                If (Object.ReferenceEquals(Me.DescriptionField, value) <> true) Then
                    Me.DescriptionField = value
                    Me.RaisePropertyChanged("Description")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Price() As Decimal
            Get
                Return Me.PriceField
            End Get
            Set
                ' Decimal.Equals compares numeric value, so setting 1.00 over 1.0 counts as no
                ' change: the stored value keeps its scale of 1.0 and no event fires.
                If (Me.PriceField.Equals(value) <> true) Then
                    Me.PriceField = value
                    Me.RaisePropertyChanged("Price")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ProductId() As System.Guid
            Get
                Return Me.ProductIdField
            End Get
            Set
                ' Guid equality is by value, so assigning a copy of the same identifier raises no
                ' event.
                If (Me.ProductIdField.Equals(value) <> true) Then
                    Me.ProductIdField = value
                    Me.RaisePropertyChanged("ProductId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ProductName() As String
            Get
                Return Me.ProductNameField
            End Get
            Set
                ' Same identity test as Description, so only a different string instance triggers
                ' the notification.
                If (Object.ReferenceEquals(Me.ProductNameField, value) <> true) Then
                    Me.ProductNameField = value
                    Me.RaisePropertyChanged("ProductName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ProductType() As String
            Get
                Return Me.ProductTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ProductTypeField, value) <> true) Then
                    Me.ProductTypeField = value
                    Me.RaisePropertyChanged("ProductType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VendorName() As String
            Get
                Return Me.VendorNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorNameField, value) <> true) Then
                    Me.VendorNameField = value
                    Me.RaisePropertyChanged("VendorName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VendorPartNumber() As String
            Get
                Return Me.VendorPartNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VendorPartNumberField, value) <> true) Then
                    Me.VendorPartNumberField = value
                    Me.RaisePropertyChanged("VendorPartNumber")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed must match the property name exactly, or a binding listening for that
        ''' property misses the change. RaiseEvent does nothing when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Reads its endpoint from the client endpoint for contract CynoNex.IService in the program's
    ''' App.config.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of PelraRen.CynoNex.IService)
        Implements PelraRen.CynoNex.IService
        
        ''' <summary>
        ''' ClientBase's parameterless constructor throws InvalidOperationException when
        ''' configuration holds no endpoint, or more than one, for the contract name.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Called on the UI thread. Under Mono the call completes through the thread's
        ''' SynchronizationContext, which the waiting UI thread can't run, so it may hang until it
        ''' times out; it is made without one.
        ''' </summary>
        Public Function GetActiveProducts() As MyProduct() Implements PelraRen.CynoNex.IService.GetActiveProducts
            ' The current context is captured before it is cleared so that the Finally block can
            ' put it back.
            Dim oContext As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
            System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
                ' ClientBase creates and opens the channel on first access to Channel. The
                ' returned array comes straight from deserialization and may be empty.
                Return MyBase.Channel.GetActiveProducts
            Finally
                ' Runs even when the call throws a fault or a timeout, so the UI thread never
                ' keeps the cleared context.
                System.Threading.SynchronizationContext.SetSynchronizationContext(oContext)
            End Try
        End Function
    End Class
End Namespace
