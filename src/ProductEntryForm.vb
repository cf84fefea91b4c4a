' Declares the per-instance state of a Windows Forms product entry screen, with its construction
' and disposal. Field initializers run each time a form is created, before the constructor body.
' So every instance gets its own SQL Server Compact connection object built from the billing
' connection string, its own barcode encoder, and a snapshot of the DirectShow video input devices
' present at that moment. Selection, product and second-unit values start as empty strings rather
' than Nothing, so they can be compared or concatenated without null checks. The constructor only
' builds the controls, and Dispose releases the designer's component container before handing off
' to the base form.
Imports System.Data.SqlServerCe
Imports System.Security.Permissions
Imports System.Text
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports BarcodeLib

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ProductEntryForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    Friend WithEvents _captionLabel27 As Label
    Friend WithEvents _igstRateBox As TextBox
    Friend WithEvents _captionLabel25 As Label
    Friend WithEvents _captionLabel26 As Label
    Friend WithEvents _sgstRateBox As TextBox
    Friend WithEvents _captionLabel29 As Label
    Friend WithEvents _captionLabel28 As Label
    Friend WithEvents _igstPercentSign As Label
    Friend WithEvents _cgstRateBox As TextBox
    Friend WithEvents _cgstPercentSign As Label
    Friend WithEvents _sgstPercentSign As Label
    Friend WithEvents _errorPurchasePriceIcon As PictureBox
    Friend WithEvents _captionLabel19 As Label
    Friend WithEvents _salePriceBox As TextBox
    Friend WithEvents _purchasePriceBox As TextBox
    Friend WithEvents _mrpBox As TextBox
    Friend WithEvents _captionLabel30 As Label
    Friend WithEvents _gstPercentSign As Label
    Friend WithEvents _priceGroupBox As GroupBox
    Friend WithEvents _captionLabel21 As Label
    Friend WithEvents _hsnBox As TextBox
    Friend WithEvents _errorGstIcon As PictureBox
    Friend WithEvents _captionLabel14 As Label
    Friend WithEvents _brandLabel As Label
    Friend WithEvents _saveButton As Button
    Friend WithEvents _printSerialCheck As CheckBox
    Friend WithEvents _printDescCheck As CheckBox
    Friend WithEvents _captionLabel24 As Label
    Friend WithEvents _reorderLevelBox As TextBox
    Friend WithEvents _captionLabel20 As Label
    Friend WithEvents _saleDiscountBox As TextBox
    Friend WithEvents _discountGroup As GroupBox
    Friend WithEvents _descriptionBox As TextBox
    Friend WithEvents _captionLabel23 As Label
    Friend WithEvents _descriptionGroupBox As GroupBox
    Friend WithEvents _charactersLeftLabel As Label
    Friend WithEvents _group5 As GroupBox
    Friend WithEvents _captionLabel13 As Label
    Friend WithEvents _captionLabel22 As Label
    Friend WithEvents _errorGroupIcon As PictureBox
    Friend WithEvents _captionLabel16 As Label
    Friend WithEvents _brandComboBox As ComboBox
    Friend WithEvents _groupComboBox As ComboBox
    Friend WithEvents _errorProductIcon As PictureBox
    Friend WithEvents _brandError As PictureBox
    Friend WithEvents _captionLabel6 As Label
    Friend WithEvents _printNameBox As TextBox
    Friend WithEvents _productNameBox As TextBox
    Friend WithEvents _captionLabel15 As Label
    Friend WithEvents _captionLabel5 As Label
    Friend WithEvents _captionLabel4 As Label
    Friend WithEvents _captionLabel1 As Label
    Friend WithEvents _group7 As GroupBox
    Friend WithEvents _group3 As GroupBox
    Friend WithEvents _errorSalePriceIcon As PictureBox
    Friend WithEvents _captionLabel7 As Label
    Friend WithEvents _minSalePriceBox As TextBox
    Friend WithEvents _captionLabel10 As Label
    Friend WithEvents _captionLabel11 As Label
    Friend WithEvents _captionLabel12 As Label
    Friend WithEvents _group2 As GroupBox
    Friend WithEvents _salePercentSign As Label
    Friend WithEvents _openingStockBox As TextBox
    Friend WithEvents _errorUomIcon As PictureBox
    Friend WithEvents _captionLabel18 As Label
    Friend WithEvents _cmbuom As ComboBox
    Friend WithEvents _openingStockValueBox As TextBox
    Friend WithEvents _captionLabel3 As Label
    Friend WithEvents _captionLabel8 As Label
    Friend WithEvents _captionLabel9 As Label
    Friend WithEvents _group1 As GroupBox
    Friend WithEvents _chktracking As CheckBox
    Friend WithEvents _chkinternal As CheckBox
    Friend WithEvents _errorPrint As PictureBox
    Friend WithEvents _chkoneclick As CheckBox
    Friend WithEvents _errorOpStockVal As PictureBox
    Friend WithEvents _errorOpStock As PictureBox
    Friend WithEvents _group9 As GroupBox
    Friend WithEvents _btngeneratebarcode As Button
    Friend WithEvents _btnimage As Button
    Friend WithEvents _imagePanel As Panel
    Friend WithEvents _btnupload As Button
    Friend WithEvents _btnvideodevice As Button
    Friend WithEvents _imageprofile As PictureBox
    Friend WithEvents _videoSourcePlayer As AForge.Controls.VideoSourcePlayer
    Friend WithEvents _btncapture As Button
    Friend WithEvents _group11 As GroupBox
    Friend WithEvents _btnimagesave As Button
    Friend WithEvents _btnimagedelete As Button
    Friend WithEvents _btnimageclose As PictureBox
    Friend WithEvents _captionLabel2 As Label
    Friend WithEvents _btncancel As Button
    Friend WithEvents _captionLabel31 As Label
    Friend WithEvents _btnbarcodeclose As PictureBox
    Friend WithEvents _captionLabel33 As Label
    Friend WithEvents _captionLabel32 As Label
    Friend WithEvents _barcodePanel As Panel
    Friend WithEvents _pictureBox2 As PictureBox
    Friend WithEvents _groupBoxTemplates As GroupBox
    Friend WithEvents _btntemplates As Button
    Friend WithEvents _pictureBox3 As PictureBox
    Friend WithEvents _group13 As GroupBox
    Friend WithEvents _btngenerate As Button
    Friend WithEvents _cmbtemplate As ComboBox
    Friend WithEvents _captionLabel34 As Label
    Friend WithEvents _captionLabel35 As Label
    Friend WithEvents _barcodeLine2Box As TextBox
    Friend WithEvents _captionLabel36 As Label
    Friend WithEvents _headerBox As TextBox
    Friend WithEvents _captionLabel39 As Label
    Friend WithEvents _chkincrement As CheckBox
    Friend WithEvents _barcodeLine1Box As TextBox
    Friend WithEvents _fromBox As TextBox
    Friend WithEvents _captionLabel38 As Label
    Friend WithEvents _autoSaveCheckBox As CheckBox
    Friend WithEvents _toolTip As ToolTip
    Friend WithEvents _productCodeBox As TextBox
    Friend WithEvents _captionLabel37 As Label
    Friend WithEvents _errorCode As PictureBox
    Friend WithEvents _txtzplqty As TextBox
    Friend WithEvents _lblzplqty As Label
    Friend WithEvents _cmbproducttype As ComboBox
    Friend WithEvents _captionLabel40 As Label
    Friend WithEvents _barcodeBox As TextBox
    Friend WithEvents _barcodeLabel As Label
    Friend WithEvents _catalogImageBox As PictureBox
    Friend WithEvents _chkprintexpiry As CheckBox
    Friend WithEvents _captionLabel41 As Label
    Friend WithEvents _captionLabel42 As Label
    Friend WithEvents _cessBox As TextBox
    Friend WithEvents _cmblocation As ComboBox
    Friend WithEvents _captionLabel43 As Label
    Friend WithEvents _captureImageBox As PictureBox
    Friend WithEvents _descriptionLabel As Label
    Friend WithEvents _salePriceTypeLabel As Label
    Friend WithEvents _kotPrintCheckBox As CheckBox
    Friend WithEvents _multiUnitLabel As Label
    Friend WithEvents _warrantyBox As TextBox
    Friend WithEvents _warrantyLabel As Label
    Friend WithEvents _warrantyTypeComboBox As ComboBox
#End If

    ''' <summary>
    ''' Evaluated once per form instance, before InitializeComponent runs, because field
    ''' initializers precede the constructor body; if GetConnectionString throws, the exception
    ''' comes out of New and no form is created.
    ''' </summary>
    Private ConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' The connection object is only constructed here, not opened; a SqlCeConnection needs an
    ''' explicit Open before any command can run on it, and it sits outside the designer's component
    ''' container.
    ''' </summary>
    Private _connection As SqlCeConnection = New SqlCeConnection(ConnectionString)
    ''' <summary>
    ''' A single BarcodeLib encoder, created with the form and living as long as it does.
    ''' </summary>
    Private _barcodeGenerator As Barcode = New Barcode()
    Private IsClosing As Boolean = False
    Private ProductId As String = String.Empty
    Private _pendingProductName As String = String.Empty
    Private CurrentScreen As String = String.Empty
    Private _loadedProductName As String = String.Empty
    ''' <summary>
    ''' Two separate builders, both empty at construction; they are distinct objects, so appending
    ''' to one never changes the other.
    ''' </summary>
    Private OriginalData As StringBuilder = New StringBuilder()
    Private CurrentData As StringBuilder = New StringBuilder()
    ''' <summary>
    ''' Group and brand ids are kept as strings, so an empty string rather than Nothing or zero is
    ''' the starting value before any selection is stored.
    ''' </summary>
    Private SelectedGroupId As String = String.Empty
    Private SelectedBrandId As String = String.Empty
    ''' <summary>
    ''' Second-unit settings are held as text, not numbers, and begin empty; any arithmetic on the
    ''' conversion factor or the prices needs a parse first, and an empty string will not parse as a
    ''' number.
    ''' </summary>
    Private _secondUnit As String = String.Empty
    Private _conversionFactor As String = String.Empty
    Private _secondUnitPriceType As String = String.Empty
    Private _secondUnitPriceValue As String = String.Empty
    Private _secondUnitMrp As String = String.Empty
    Private _secondUnitMinSalePrice As String = String.Empty
    Private _defaultSaleUnit As String = String.Empty
    ''' <summary>
    ''' Nothing until a device is assigned, so calling a member on it before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private CaptureDevice As VideoCaptureDevice
    ''' <summary>
    ''' Enumerates DirectShow video input devices once, when the form is built; a camera plugged in
    ''' afterwards is not in this collection unless a new FilterInfoCollection is created.
    ''' </summary>
    Private VideoDeviceCollection As FilterInfoCollection = New FilterInfoCollection(FilterCategory.VideoInputDevice)
    Private DeviceIndexes As List(Of Integer) = New List(Of Integer)()
    ''' <summary>
    ''' Defaults to 0, which is also a valid position in DeviceIndexes when the list has entries, so
    ''' the value 0 alone cannot show whether a device has been picked.
    ''' </summary>
    Private ActiveDeviceIndex As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base Form releases its handle and child controls even if
        ' disposing the component container throws.
        Try
            ' disposing is False on the finalizer path, where other managed objects must not be
            ' touched; _components is Nothing when no component was ever placed in the container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Runs on both the disposing and finalizer paths, after the container, so the base
            ' class tears down the window last.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
