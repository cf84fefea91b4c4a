Option Strict Off
Option Explicit On

Partial Public Class DocumentDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class DocumentsDataTable
        Inherits Global.System.Data.TypedTableBase(Of DocumentsRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UserId() As Global.System.Data.DataColumn
            Get
                Return Me.columnUserId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AmtWords() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmtWords
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PayMode() As Global.System.Data.DataColumn
            Get
                Return Me.columnPayMode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DeliveryTerms() As Global.System.Data.DataColumn
            Get
                Return Me.columnDeliveryTerms
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ValidUntil() As Global.System.Data.DataColumn
            Get
                Return Me.columnValidUntil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DocumentRef() As Global.System.Data.DataColumn
            Get
                Return Me.columnDocumentRef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DocumentRefNo() As Global.System.Data.DataColumn
            Get
                Return Me.columnDocumentRefNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DocumentName() As Global.System.Data.DataColumn
            Get
                Return Me.columnDocumentName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PoS() As Global.System.Data.DataColumn
            Get
                Return Me.columnPoS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DocLine1Text() As Global.System.Data.DataColumn
            Get
                Return Me.columnDocLine1Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DocLine2Text() As Global.System.Data.DataColumn
            Get
                Return Me.columnDocLine2Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DocLine1Val() As Global.System.Data.DataColumn
            Get
                Return Me.columnDocLine1Val
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DocLine2Val() As Global.System.Data.DataColumn
            Get
                Return Me.columnDocLine2Val
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SoldBy() As Global.System.Data.DataColumn
            Get
                Return Me.columnSoldBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property AmtPaid() As Global.System.Data.DataColumn
            Get
                Return Me.columnAmtPaid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TotalQty() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalQty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShippingName() As Global.System.Data.DataColumn
            Get
                Return Me.columnShippingName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShippingAddress() As Global.System.Data.DataColumn
            Get
                Return Me.columnShippingAddress
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShippingContactNo() As Global.System.Data.DataColumn
            Get
                Return Me.columnShippingContactNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ShippingState() As Global.System.Data.DataColumn
            Get
                Return Me.columnShippingState
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DocLine3Text() As Global.System.Data.DataColumn
            Get
                Return Me.columnDocLine3Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DocLine3Val() As Global.System.Data.DataColumn
            Get
                Return Me.columnDocLine3Val
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property QRCode() As Global.System.Data.DataColumn
            Get
                Return Me.columnQRCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TableNo() As Global.System.Data.DataColumn
            Get
                Return Me.columnTableNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TokenNo() As Global.System.Data.DataColumn
            Get
                Return Me.columnTokenNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RestroBillType() As Global.System.Data.DataColumn
            Get
                Return Me.columnRestroBillType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property POOrderNo() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOOrderNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property VehicleNo() As Global.System.Data.DataColumn
            Get
                Return Me.columnVehicleNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TransportMode() As Global.System.Data.DataColumn
            Get
                Return Me.columnTransportMode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EWayBillNo() As Global.System.Data.DataColumn
            Get
                Return Me.columnEWayBillNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EInvAckNo() As Global.System.Data.DataColumn
            Get
                Return Me.columnEInvAckNo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EInvAckDate() As Global.System.Data.DataColumn
            Get
                Return Me.columnEInvAckDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EInvARN() As Global.System.Data.DataColumn
            Get
                Return Me.columnEInvARN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProDocLine1Text() As Global.System.Data.DataColumn
            Get
                Return Me.columnProDocLine1Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProDocLine1Val() As Global.System.Data.DataColumn
            Get
                Return Me.columnProDocLine1Val
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProDocLine2Text() As Global.System.Data.DataColumn
            Get
                Return Me.columnProDocLine2Text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProDocLine2Val() As Global.System.Data.DataColumn
            Get
                Return Me.columnProDocLine2Val
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProQRCode() As Global.System.Data.DataColumn
            Get
                Return Me.columnProQRCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property RowCount() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As DocumentsRow
            Get
                Return CType(Me.Rows(index),DocumentsRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DocumentRowChanging As DocumentsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DocumentRowChanged As DocumentsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DocumentRowDeleting As DocumentsRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event DocumentRowDeleted As DocumentsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddRow(ByVal row As DocumentsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddRowFromValues( _
                    ByVal DocumentNo As String,  _
                    ByVal TranDate As Date,  _
                    ByVal ClientName As String,  _
                    ByVal MobileNo As String,  _
                    ByVal State As String,  _
                    ByVal Address As String,  _
                    ByVal GSTIN As String,  _
                    ByVal SubTotalAmount As Decimal,  _
                    ByVal TotalAmount As Decimal,  _
                    ByVal UserId As String,  _
                    ByVal AmtWords As String,  _
                    ByVal PayMode As String,  _
                    ByVal DeliveryTerms As String,  _
                    ByVal ValidUntil As Date,  _
                    ByVal DocumentRef As String,  _
                    ByVal DocumentRefNo As String,  _
                    ByVal DocumentName As String,  _
                    ByVal PoS As String,  _
                    ByVal DocLine1Text As String,  _
                    ByVal DocLine2Text As String,  _
                    ByVal DocLine1Val As String,  _
                    ByVal DocLine2Val As String,  _
                    ByVal SoldBy As String,  _
                    ByVal AmtPaid As Decimal,  _
                    ByVal TotalQty As String,  _
                    ByVal ShippingName As String,  _
                    ByVal ShippingAddress As String,  _
                    ByVal ShippingContactNo As String,  _
                    ByVal ShippingState As String,  _
                    ByVal DocLine3Text As String,  _
                    ByVal DocLine3Val As String,  _
                    ByVal QRCode() As Byte,  _
                    ByVal TableNo As String,  _
                    ByVal TokenNo As String,  _
                    ByVal RestroBillType As String,  _
                    ByVal POOrderNo As String,  _
                    ByVal VehicleNo As String,  _
                    ByVal TransportMode As String,  _
                    ByVal EWayBillNo As String,  _
                    ByVal EInvAckNo As String,  _
                    ByVal EInvAckDate As String,  _
                    ByVal EInvARN As String,  _
                    ByVal ProDocLine1Text As String,  _
                    ByVal ProDocLine1Val As String,  _
                    ByVal ProDocLine2Text As String,  _
                    ByVal ProDocLine2Val As String,  _
                    ByVal ProQRCode() As Byte) As DocumentsRow
            Dim rowDocumentsRow As DocumentsRow = CType(Me.NewRow,DocumentsRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, DocumentNo, TranDate, ClientName, MobileNo, State, Address, GSTIN, SubTotalAmount, TotalAmount, UserId, AmtWords, PayMode, DeliveryTerms, ValidUntil, DocumentRef, DocumentRefNo, DocumentName, PoS, DocLine1Text, DocLine2Text, DocLine1Val, DocLine2Val, SoldBy, AmtPaid, TotalQty, ShippingName, ShippingAddress, ShippingContactNo, ShippingState, DocLine3Text, DocLine3Val, QRCode, TableNo, TokenNo, RestroBillType, POOrderNo, VehicleNo, TransportMode, EWayBillNo, EInvAckNo, EInvAckDate, EInvARN, ProDocLine1Text, ProDocLine1Val, ProDocLine2Text, ProDocLine2Val, ProQRCode}
            rowDocumentsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowDocumentsRow)
            Return rowDocumentsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindById(ByVal Id As Integer) As DocumentsRow
            Return CType(Me.Rows.Find(New Object() {Id}),DocumentsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DocumentsDataTable = CType(MyBase.Clone,DocumentsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DocumentsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnDocumentNo = MyBase.Columns("DocumentNo")
            Me.columnTranDate = MyBase.Columns("TranDate")
            Me.columnClientName = MyBase.Columns("ClientName")
            Me.columnMobileNo = MyBase.Columns("MobileNo")
            Me.columnState = MyBase.Columns("State")
            Me.columnAddress = MyBase.Columns("Address")
            Me.columnGSTIN = MyBase.Columns("GSTIN")
            Me.columnSubTotalAmount = MyBase.Columns("SubTotalAmount")
            Me.columnTotalAmount = MyBase.Columns("TotalAmount")
            Me.columnUserId = MyBase.Columns("UserId")
            Me.columnAmtWords = MyBase.Columns("AmtWords")
            Me.columnPayMode = MyBase.Columns("PayMode")
            Me.columnDeliveryTerms = MyBase.Columns("DeliveryTerms")
            Me.columnValidUntil = MyBase.Columns("ValidUntil")
            Me.columnDocumentRef = MyBase.Columns("DocumentRef")
            Me.columnDocumentRefNo = MyBase.Columns("DocumentRefNo")
            Me.columnDocumentName = MyBase.Columns("DocumentName")
            Me.columnPoS = MyBase.Columns("PoS")
            Me.columnDocLine1Text = MyBase.Columns("DocLine1Text")
            Me.columnDocLine2Text = MyBase.Columns("DocLine2Text")
            Me.columnDocLine1Val = MyBase.Columns("DocLine1Val")
            Me.columnDocLine2Val = MyBase.Columns("DocLine2Val")
            Me.columnSoldBy = MyBase.Columns("SoldBy")
            Me.columnAmtPaid = MyBase.Columns("AmtPaid")
            Me.columnTotalQty = MyBase.Columns("TotalQty")
            Me.columnShippingName = MyBase.Columns("ShippingName")
            Me.columnShippingAddress = MyBase.Columns("ShippingAddress")
            Me.columnShippingContactNo = MyBase.Columns("ShippingContactNo")
            Me.columnShippingState = MyBase.Columns("ShippingState")
            Me.columnDocLine3Text = MyBase.Columns("DocLine3Text")
            Me.columnDocLine3Val = MyBase.Columns("DocLine3Val")
            Me.columnQRCode = MyBase.Columns("QRCode")
            Me.columnTableNo = MyBase.Columns("TableNo")
            Me.columnTokenNo = MyBase.Columns("TokenNo")
            Me.columnRestroBillType = MyBase.Columns("RestroBillType")
            Me.columnPOOrderNo = MyBase.Columns("POOrderNo")
            Me.columnVehicleNo = MyBase.Columns("VehicleNo")
            Me.columnTransportMode = MyBase.Columns("TransportMode")
            Me.columnEWayBillNo = MyBase.Columns("EWayBillNo")
            Me.columnEInvAckNo = MyBase.Columns("EInvAckNo")
            Me.columnEInvAckDate = MyBase.Columns("EInvAckDate")
            Me.columnEInvARN = MyBase.Columns("EInvARN")
            Me.columnProDocLine1Text = MyBase.Columns("ProDocLine1Text")
            Me.columnProDocLine1Val = MyBase.Columns("ProDocLine1Val")
            Me.columnProDocLine2Text = MyBase.Columns("ProDocLine2Text")
            Me.columnProDocLine2Val = MyBase.Columns("ProDocLine2Val")
            Me.columnProQRCode = MyBase.Columns("ProQRCode")
        End Sub
        
    End Class
    
End Class
