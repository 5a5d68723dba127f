Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.EntityClient
Imports System.Data.Objects
Imports System.Data.Objects.DataClasses
Imports System.Runtime.Serialization
Imports System.Xml.Serialization


<EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="etiquetas"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class etiquetas
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new etiquetas object.
    '''</summary>
    '''<param name="idEtiqueta">Initial value of the idEtiqueta property.</param>
    '''<param name="descripcion">Initial value of the Descripcion property.</param>
    Public Shared Function Createetiquetas(ByVal idEtiqueta As Integer, ByVal descripcion As String) As etiquetas
        Dim etiquetas As New etiquetas
        etiquetas.idEtiqueta = idEtiqueta
        etiquetas.Descripcion = descripcion
        Return etiquetas
    End Function
    
    #End Region
    
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idEtiqueta() As Integer
        Get
            Return Me._idEtiqueta
        End Get
        Set
            If (Me._idEtiqueta <> value) Then
                Me.ReportPropertyChanging("idEtiqueta")
                Me._idEtiqueta = StructuralObject.SetValidValue(value, "idEtiqueta")
                Me.ReportPropertyChanged("idEtiqueta")
            End If
        End Set
    End Property
    Private _idEtiqueta As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property Descripcion() As String
        Get
            Return Me._Descripcion
        End Get
        Set
            Me.ReportPropertyChanging("Descripcion")
            Me._Descripcion = StructuralObject.SetValidValue(value, false, "Descripcion")
            Me.ReportPropertyChanged("Descripcion")
        End Set
    End Property
    Private _Descripcion As String
    
    #End Region
    
    #Region "Navigation Properties"
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_etiquetaspublicaciones_etiquetas", "etiquetaspublicaciones")>  _
    Public Property etiquetaspublicaciones() As EntityCollection(Of etiquetaspublicaciones)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedCollection(Of etiquetaspublicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetaspublicaciones")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedCollection(Of etiquetaspublicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetaspublicaciones", value)
            End If
        End Set
    End Property
    
    #End Region
    
End Class

<EdmEntityTypeAttribute(NamespaceName:="OFICINACONCURSOSModel", Name:="etiquetaspublicaciones"),  _
 Serializable(),  _
 DataContractAttribute(IsReference:=true)>  _
Public Class etiquetaspublicaciones
    Inherits EntityObject
    
    #Region "Factory Method"
    
    '''<summary>
    ''' Create a new etiquetaspublicaciones object.
    '''</summary>
    '''<param name="idEtiquetaPublicacion">Initial value of the idEtiquetaPublicacion property.</param>
    '''<param name="idEtiqueta">Initial value of the idEtiqueta property.</param>
    '''<param name="idPublicacion">Initial value of the idPublicacion property.</param>
    Public Shared Function Createetiquetaspublicaciones(ByVal idEtiquetaPublicacion As Integer, ByVal idEtiqueta As Integer, ByVal idPublicacion As Integer) As etiquetaspublicaciones
        Dim etiquetaspublicaciones As New etiquetaspublicaciones
        etiquetaspublicaciones.idEtiquetaPublicacion = idEtiquetaPublicacion
        etiquetaspublicaciones.idEtiqueta = idEtiqueta
        etiquetaspublicaciones.idPublicacion = idPublicacion
        Return etiquetaspublicaciones
    End Function
    
    #End Region
    
    #Region "Primitive Properties"
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=true, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idEtiquetaPublicacion() As Integer
        Get
            Return Me._idEtiquetaPublicacion
        End Get
        Set
            If (Me._idEtiquetaPublicacion <> value) Then
                Me.ReportPropertyChanging("idEtiquetaPublicacion")
                Me._idEtiquetaPublicacion = StructuralObject.SetValidValue(value, "idEtiquetaPublicacion")
                Me.ReportPropertyChanged("idEtiquetaPublicacion")
            End If
        End Set
    End Property
    Private _idEtiquetaPublicacion As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idEtiqueta() As Integer
        Get
            Return Me._idEtiqueta
        End Get
        Set
            Me.ReportPropertyChanging("idEtiqueta")
            Me._idEtiqueta = StructuralObject.SetValidValue(value, "idEtiqueta")
            Me.ReportPropertyChanged("idEtiqueta")
        End Set
    End Property
    Private _idEtiqueta As Integer
    
    <EdmScalarPropertyAttribute(EntityKeyProperty:=false, IsNullable:=false),  _
     DataMemberAttribute()>  _
    Public Property idPublicacion() As Integer
        Get
            Return Me._idPublicacion
        End Get
        Set
            Me.ReportPropertyChanging("idPublicacion")
            Me._idPublicacion = StructuralObject.SetValidValue(value, "idPublicacion")
            Me.ReportPropertyChanged("idPublicacion")
        End Set
    End Property
    Private _idPublicacion As Integer
    
    #End Region
    
    #Region "Navigation Properties"
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_etiquetaspublicaciones_etiquetas", "etiquetas")>  _
    Public Property etiquetas() As etiquetas
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of etiquetas)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetas").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of etiquetas)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetas").Value = value
        End Set
    End Property
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property etiquetasReference() As EntityReference(Of etiquetas)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of etiquetas)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetas")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of etiquetas)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetas", "etiquetas", value)
            End If
        End Set
    End Property
    
    <XmlIgnoreAttribute(),  _
     SoapIgnoreAttribute(),  _
     DataMemberAttribute(),  _
     EdmRelationshipNavigationPropertyAttribute("OFICINACONCURSOSModel", "FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones")>  _
    Public Property publicaciones() As publicaciones
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones").Value
        End Get
        Set
            CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones").Value = value
        End Set
    End Property
    <BrowsableAttribute(false),  _
     DataMemberAttribute()>  _
    Public Property publicacionesReference() As EntityReference(Of publicaciones)
        Get
            Return CType(Me,IEntityWithRelationships).RelationshipManager.GetRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones")
        End Get
        Set
            If (Not (value) Is Nothing) Then
                CType(Me,IEntityWithRelationships).RelationshipManager.InitializeRelatedReference(Of publicaciones)("OFICINACONCURSOSModel.FK_etiquetaspublicaciones_etiquetaspublicaciones", "publicaciones", value)
            End If
        End Set
    End Property
    
    #End Region
    
End Class
