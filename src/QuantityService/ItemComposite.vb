' Defines the item data that travels as XML. ItemComposite pairs an ItemTemplate with an
' ItemInstance. The template nests ItemIdentification, ItemInfo, Supplier, a quantity template, a
' simple cost template and Groups, while the instance holds a Quantity plus the TemplateID text
' that names its template. List responses in this namespace hold arrays of ItemComposite or
' ItemTemplate, and XmlSerializer builds these objects by walking down from such a response,
' calling each setter as it meets the matching element or attribute. Every class here only stores
' values: setters keep what they get and getters return the same reference, with no validation or
' defaulting.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class ItemComposite
    Inherits System.Object

    ''' <summary>
    ''' Template and instance are independent references. Either may be Nothing, and XmlSerializer
    ''' then omits that child element.
    ''' </summary>
    Private itemTemplateField As ItemTemplate

    ''' <summary>
    ''' Nothing here checks that this instance's TemplateID equals the ID of the template stored
    ''' beside it, so callers relying on that match must compare the two themselves.
    ''' </summary>
    Private itemInstanceField As ItemInstance

    ''' <remarks/>
    Public Property ItemTemplate() As ItemTemplate
      Get
        Return Me.itemTemplateField
      End Get
      Set(value As ItemTemplate)
        Me.itemTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property ItemInstance() As ItemInstance
      Get
        Return Me.itemInstanceField
      End Get
      Set(value As ItemInstance)
        Me.itemInstanceField = value
      End Set
    End Property
  End Class

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class ItemTemplate
    Inherits System.Object

    ''' <summary>
    ''' The nested objects of ItemTemplate become child elements, while ID and Name further down
    ''' become XML attributes because they carry XmlAttributeAttribute.
    ''' </summary>
    Private itemIdentificationField As ItemIdentification

    Private itemInfoField As ItemInfo

    Private supplierField As Supplier

    ''' <summary>
    ''' QuantityTemplate and SimpleCostTemplate are each a single child element, and a Nothing value
    ''' leaves that element out.
    ''' </summary>
    Private quantityTemplateField As QuantityTemplate

    Private simpleCostTemplateField As SimpleCostTemplate

    ''' <summary>
    ''' Written as a Groups element with one Group child per entry. Nothing omits the element, while
    ''' an empty array writes an empty element.
    ''' </summary>
    Private groupsField() As Group

    ''' <summary>
    ''' ID is a string rather than a number, so it is stored and compared as text. An ID such as 007
    ''' keeps its leading zeros.
    ''' </summary>
    Private idField As String

    Private nameField As String

    ''' <remarks/>
    Public Property ItemIdentification() As ItemIdentification
      Get
        Return Me.itemIdentificationField
      End Get
      Set(value As ItemIdentification)
        Me.itemIdentificationField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property ItemInfo() As ItemInfo
      Get
        Return Me.itemInfoField
      End Get
      Set(value As ItemInfo)
        Me.itemInfoField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property Supplier() As Supplier
      Get
        Return Me.supplierField
      End Get
      Set(value As Supplier)
        Me.supplierField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property QuantityTemplate() As QuantityTemplate
      Get
        Return Me.quantityTemplateField
      End Get
      Set(value As QuantityTemplate)
        Me.quantityTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property SimpleCostTemplate() As SimpleCostTemplate
      Get
        Return Me.simpleCostTemplateField
      End Get
      Set(value As SimpleCostTemplate)
        Me.simpleCostTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property Groups() As Group()
      Get
        Return Me.groupsField
      End Get
      Set(value As Group())
        Me.groupsField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As String
      Get
        Return Me.idField
      End Get
      Set(value As String)
        Me.idField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Name() As String
      Get
        Return Me.nameField
      End Get
      Set(value As String)
        Me.nameField = value
      End Set
    End Property
  End Class

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class ItemIdentification
    Inherits System.Object

    ''' <summary>
    ''' All three identification parts are string attributes. An attribute set to Nothing is left
    ''' off the element, and a missing attribute reads back as Nothing.
    ''' </summary>
    Private itemClassField As String

    ''' <summary>
    ''' This Group is a single string attribute, separate from the Group type used in the Groups
    ''' array of ItemTemplate.
    ''' </summary>
    Private groupField As String

    Private numberField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ItemClass() As String
      Get
        Return Me.itemClassField
      End Get
      Set(value As String)
        Me.itemClassField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Group() As String
      Get
        Return Me.groupField
      End Get
      Set(value As String)
        Me.groupField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Number() As String
      Get
        Return Me.numberField
      End Get
      Set(value As String)
        Me.numberField = value
      End Set
    End Property
  End Class

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class ItemInfo
    Inherits System.Object

    ''' <summary>
    ''' Double attributes are read in the culture-independent XML number format, so twelve and a
    ''' half percent arrives as 12.5 and stays 12.5, with no scaling or range check. A missing
    ''' attribute leaves 0, which cannot be told apart from an explicit 0.
    ''' </summary>
    Private discountPercentageField As Double

    Private discountGroupField As String

    Private vATPercentageField As Double

    ''' <summary>
    ''' PriceIndex is a Double, so a value like 1.05 is held as the nearest binary fraction. It
    ''' still reads back from the written XML as the same Double.
    ''' </summary>
    Private priceIndexField As Double

    ''' <summary>
    ''' EANCode is a string, so leading zeros and check digits pass through untouched, and no format
    ''' check is made.
    ''' </summary>
    Private eANCodeField As String

    Private lastModifiedByField As String

    ''' <summary>
    ''' The dates in ItemInfo are strings rather than Date, so XmlSerializer passes the text through
    ''' unparsed. Whatever format arrives is kept, and comparing two of them needs explicit parsing
    ''' by the caller.
    ''' </summary>
    Private lastModifiedOnField As String

    Private validUntilField As String

    Private supplierProductCodeField As String

    ''' <summary>
    ''' PackageUnit is free text and PackageNetContent is a Double. Nothing ties the number to the
    ''' unit, so a caller converting quantities must read both.
    ''' </summary>
    Private packageUnitField As String

    Private packageNetContentField As Double

    Private agreementField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property DiscountPercentage() As Double
      Get
        Return Me.discountPercentageField
      End Get
      Set(value As Double)
        Me.discountPercentageField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property DiscountGroup() As String
      Get
        Return Me.discountGroupField
      End Get
      Set(value As String)
        Me.discountGroupField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property VATPercentage() As Double
      Get
        Return Me.vATPercentageField
      End Get
      Set(value As Double)
        Me.vATPercentageField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property PriceIndex() As Double
      Get
        Return Me.priceIndexField
      End Get
      Set(value As Double)
        Me.priceIndexField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property EANCode() As String
      Get
        Return Me.eANCodeField
      End Get
      Set(value As String)
        Me.eANCodeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property LastModifiedBy() As String
      Get
        Return Me.lastModifiedByField
      End Get
      Set(value As String)
        Me.lastModifiedByField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property LastModifiedOn() As String
      Get
        Return Me.lastModifiedOnField
      End Get
      Set(value As String)
        Me.lastModifiedOnField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ValidUntil() As String
      Get
        Return Me.validUntilField
      End Get
      Set(value As String)
        Me.validUntilField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property SupplierProductCode() As String
      Get
        Return Me.supplierProductCodeField
      End Get
      Set(value As String)
        Me.supplierProductCodeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property PackageUnit() As String
      Get
        Return Me.packageUnitField
      End Get
      Set(value As String)
        Me.packageUnitField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property PackageNetContent() As Double
      Get
        Return Me.packageNetContentField
      End Get
      Set(value As Double)
        Me.packageNetContentField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Agreement() As String
      Get
        Return Me.agreementField
      End Get
      Set(value As String)
        Me.agreementField = value
      End Set
    End Property
  End Class

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class Supplier
    Inherits System.Object

    ''' <summary>
    ''' Supplier carries only a Name attribute. A Nothing name still writes an empty Supplier
    ''' element as long as the Supplier object itself is set.
    ''' </summary>
    Private nameField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Name() As String
      Get
        Return Me.nameField
      End Get
      Set(value As String)
        Me.nameField = value
      End Set
    End Property
  End Class

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class ItemInstance
    Inherits System.Object

    ''' <summary>
    ''' Quantity is written as a child element, while TemplateID is an attribute on the ItemInstance
    ''' element.
    ''' </summary>
    Private quantityField As Quantity

    ''' <summary>
    ''' Links the instance to a template by text only, so matching it to an ItemTemplate.ID is left
    ''' to the caller.
    ''' </summary>
    Private templateIDField As String

    ''' <remarks/>
    Public Property Quantity() As Quantity
      Get
        Return Me.quantityField
      End Get
      Set(value As Quantity)
        Me.quantityField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TemplateID() As String
      Get
        Return Me.templateIDField
      End Get
      Set(value As String)
        Me.templateIDField = value
      End Set
    End Property
  End Class

End Namespace
