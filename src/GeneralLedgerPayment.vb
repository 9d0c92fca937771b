' Records one payment amount and its GST part as a row tied to general ledger entries through two
' separate references, each in its own XPO association. Each new row gets its GUID key in
' AfterConstruction, because XPO does not generate this key. The row also stores an integer row ID
' and two further GUIDs that this code only keeps and returns. Queries can use the two indexes
' declared on the class. The nested FieldsClass hands off to GeneralLedger.FieldsClass for paths
' that reach into a linked entry.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Declares two indexes: one on GLPaymentForGLGUID alone, and one composite index on GLGUID
''' followed by GLPaymentForGLGUID. Filters on the second reference alone, or on both references
''' together, can then use an index.
''' </summary>
<Indices("GLPaymentForGLGUID", "GLGUID;GLPaymentForGLGUID")>
Public Class GeneralLedgerPayment : Inherits MPBaseObject
  Public Sub New(ByVal session As Session)
    MyBase.New(session)
  End Sub
  Public Sub New()
    MyBase.New(Session.DefaultSession)
  End Sub
  ''' <summary>
  ''' XPO calls this only for newly created objects, not for rows loaded from the database, so a
  ''' loaded payment keeps its stored GUID while each new one gets a fresh key before it is first
  ''' saved.
  ''' </summary>
  Public Overrides Sub AfterConstruction()
    MyBase.AfterConstruction()
    GeneralLedgerPaymentGUID = Guid.NewGuid
  End Sub
  Private fGeneralLedgerPaymentGUID As Guid
  ''' <summary>
  ''' Key(False) means XPO will not generate this value, so it must be set before saving, and
  ''' AfterConstruction does that.
  ''' </summary>
  <Key(False)>
  Public Property GeneralLedgerPaymentGUID() As Guid
    Get
      Return fGeneralLedgerPaymentGUID
    End Get
    Set(ByVal value As Guid)
      SetPropertyValue("GeneralLedgerPaymentGUID", fGeneralLedgerPaymentGUID, value)
    End Set
  End Property
  Private fGLGUID As GeneralLedger
  ''' <summary>
  ''' XPO pairs this reference with the GeneralLedger collection that carries the same association
  ''' name. GLPaymentForGLGUID uses a different name, so each reference feeds a separate collection
  ''' on the entry, and an entry can be linked through either one or both.
  ''' </summary>
  <Association("GeneralLedgerInvoices-GeneralLedgerPayment")>
  Public Property GLGUID() As GeneralLedger
    Get
      Return fGLGUID
    End Get
    Set(ByVal value As GeneralLedger)
      SetPropertyValue("GLGUID", fGLGUID, value)
    End Set
  End Property
  Private fAmountPaid As Decimal
  Public Property AmountPaid() As Decimal
    Get
      Return fAmountPaid
    End Get
    Set(ByVal value As Decimal)
      SetPropertyValue("AmountPaid", fAmountPaid, value)
    End Set
  End Property
  Private fGLPaymentForGLGUID As GeneralLedger
  <Association("GeneralLedgerPayments-GeneralLedgerPayment")>
  Public Property GLPaymentForGLGUID() As GeneralLedger
    Get
      Return fGLPaymentForGLGUID
    End Get
    Set(ByVal value As GeneralLedger)
      SetPropertyValue("GLPaymentForGLGUID", fGLPaymentForGLGUID, value)
    End Set
  End Property
  Private fGeneralLedgerPaymentGST As Decimal
  Public Property GeneralLedgerPaymentGST() As Decimal
    Get
      Return fGeneralLedgerPaymentGST
    End Get
    Set(ByVal value As Decimal)
      SetPropertyValue("GeneralLedgerPaymentGST", fGeneralLedgerPaymentGST, value)
    End Set
  End Property
  Private fGeneralLedgerPaymentMYOBRowID As Integer
  Public Property GeneralLedgerPaymentMYOBRowID() As Integer
    Get
      Return fGeneralLedgerPaymentMYOBRowID
    End Get
    Set(ByVal value As Integer)
      SetPropertyValue("GeneralLedgerPaymentMYOBRowID", fGeneralLedgerPaymentMYOBRowID, value)
    End Set
  End Property

  Private _xeroInvoiceGUID As Guid
  Public Property XeroInvoiceGUID() As Guid
    Get
      Return _xeroInvoiceGUID
    End Get
    Set(value As Guid)
      SetPropertyValue("XeroInvoiceGUID", _xeroInvoiceGUID, value)
    End Set
  End Property

  Private _xeroPrepaymentGUID As Guid
  Public Property XeroPrepaymentGUID() As Guid
    Get
      Return _xeroPrepaymentGUID
    End Get
    Set(value As Guid)
      SetPropertyValue("XeroPrepaymentGUID", _xeroPrepaymentGUID, value)
    End Set
  End Property

  ''' <summary>
  ''' Created on first access and reused afterwards. Its operands have no prefix, so they name this
  ''' class's own properties directly.
  ''' </summary>
  Public Shared ReadOnly Property Fields As FieldsClass
    Get
      If ReferenceEquals(_Fields, Nothing) Then
        _Fields = New FieldsClass()
      End If
      Return _Fields
    End Get
  End Property
  Shared _Fields As FieldsClass
  Public Class FieldsClass : Inherits MPBaseObject.FieldsClass
    Public Const GeneralLedgerPaymentGUIDFieldName As String = "GeneralLedgerPaymentGUID"
    Public Const GLGUIDFieldName As String = "GLGUID"
    Public Const AmountPaidFieldName As String = "AmountPaid"
    Public Const GLPaymentForGLGUIDFieldName As String = "GLPaymentForGLGUID"
    Public Const GeneralLedgerPaymentGSTFieldName As String = "GeneralLedgerPaymentGST"
    Public Const GeneralLedgerPaymentMYOBRowIDFieldName As String = "GeneralLedgerPaymentMYOBRowID"
    Public Const XeroInvoiceGUIDFieldName As String = "XeroInvoiceGUID"
    Public Const XeroPrepaymentGUIDFieldName As String = "XeroPrepaymentGUID"
    Public Sub New()
      MyBase.New()
    End Sub
    Public Sub New(ByVal propertyName As String)
      MyBase.New(propertyName)
    End Sub
    Public ReadOnly Property GeneralLedgerPaymentGUID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(GeneralLedgerPaymentGUIDFieldName))
      End Get
    End Property
    ''' <summary>
    ''' Returns a fields object whose path starts with GLGUID, so a member read from it builds an
    ''' operand of the form GLGUID.member that crosses into the linked ledger entry.
    ''' GLPaymentForGLGUID below works the same way for the other reference.
    ''' </summary>
    Public ReadOnly Property GLGUID() As GeneralLedger.FieldsClass
      Get
        Return New GeneralLedger.FieldsClass(GetNestedName(GLGUIDFieldName))
      End Get
    End Property
    Public ReadOnly Property AmountPaid() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(AmountPaidFieldName))
      End Get
    End Property
    Public ReadOnly Property GLPaymentForGLGUID() As GeneralLedger.FieldsClass
      Get
        Return New GeneralLedger.FieldsClass(GetNestedName(GLPaymentForGLGUIDFieldName))
      End Get
    End Property
    Public ReadOnly Property GeneralLedgerPaymentGST() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(GeneralLedgerPaymentGSTFieldName))
      End Get
    End Property
    Public ReadOnly Property GeneralLedgerPaymentMYOBRowID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(GeneralLedgerPaymentMYOBRowIDFieldName))
      End Get
    End Property
    Public ReadOnly Property XeroInvoiceGUID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(XeroInvoiceGUIDFieldName))
      End Get
    End Property
    Public ReadOnly Property XeroPrepaymentGUID() As OperandProperty
      Get
        Return New OperandProperty(GetNestedName(XeroPrepaymentGUIDFieldName))
      End Get
    End Property
  End Class
End Class
