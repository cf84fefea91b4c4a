'''<summary>
'''  A strongly-typed resource class, for looking up localized strings, etc.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
Friend Module ImageResources
    
    Private resourceMan As Global.System.Resources.ResourceManager
    
    Private resourceCulture As Global.System.Globalization.CultureInfo
    
    '''<summary>
    '''  Returns the cached ResourceManager instance used by this class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
        Get
            If Object.ReferenceEquals(resourceMan, Nothing) Then
                Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ZalvoVia.Resources", GetType(ImageResources).Assembly)
                resourceMan = temp
            End If
            Return resourceMan
        End Get
    End Property
    
    '''<summary>
    '''  Overrides the current thread's CurrentUICulture property for all
    '''  resource lookups using this strongly typed resource class.
    '''</summary>
    <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Friend Property Culture() As Global.System.Globalization.CultureInfo
        Get
            Return resourceCulture
        End Get
        Set
            resourceCulture = value
        End Set
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon58mmClassic1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("58MM-CLASSIC-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon58mmClassic2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("58MM-CLASSIC-2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon58mmStyle1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("58mm-style1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon58mmTrend1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("58MM-TREND-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon58mmTrend2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("58MM-TREND-2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmClassic1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-CLASSIC-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmClassic2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-CLASSIC-2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmClassic3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-CLASSIC-3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmClassic4() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-CLASSIC-4", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmClassic5() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-CLASSIC-5", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmClassic6() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-CLASSIC-6", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmStyle1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72mm-style1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmStyle2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72mm-style2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmStyle3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72mm-style3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmTrend1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-TREND-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmTrend2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-TREND-2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmTrend3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-TREND-3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmTrend4() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-TREND-4", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmTrend5() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-TREND-5", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property Icon72mmTrend6() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("72MM-TREND-6", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Classic1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-CLASSIC-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Classic11() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-CLASSIC-11", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Classic2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-CLASSIC-2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Classic3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-CLASSIC-3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Pro1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-PRO-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Trend1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-TREND-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Trend1New() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-TREND-1-NEW", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Trend2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-TREND-2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Trend3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-TREND-3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Trend4() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-TREND-4", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Trend5() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-TREND-5", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA4Trend6() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A4-TREND-6", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA5Classic1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A5-CLASSIC-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA5Classic2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A5-CLASSIC-2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA5Classic3() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A5-CLASSIC-3", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconA5Classic4New() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("A5-CLASSIC-4-NEW", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAccount20New() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Account-20-New", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAccount22New() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Account-22-New", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAccountLedgerDark20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("account-ledger-dark-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAccounting20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("accounting-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconActivationDownload35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("activation-download-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconActivationIso235() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("activation-iso2-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconActivationUpdate35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("activation-update-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconActivationWorld35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("activation-world-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAddNew35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("add_new_35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAddNewBlue18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("add-new-blue-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAddPlus24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("AddPlus24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAdministrativeTools12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("administrative-tools-12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAdministrativeTools121() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("administrative-tools-121", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAdministrativeTools20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("administrativetools20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAjaxLoading() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ajax_loading", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAlarmClock25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("alarm_clock_25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAlarmClock40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("alarm_clock_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAlignLeftGray20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("align-left-gray-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAlignLeftGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("align-left-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAlignRightGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("align-right-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAndroidOsGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("android-os-gray-26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAndroidOsGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("android-os-green-26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAppointmentReminders32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Appointment_Reminders_32", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAvailableUpdatesGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("available_updatesgray_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconAvailableUpdatesGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("available_updatesgreen_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBackarrow18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("backarrow18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBackarrow30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("backarrow30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBank20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("bank-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBankAccountWhite52() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("bank-account-white-52", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBank52() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("bank52", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBarcode24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("barcode-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBarcodeReader24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("barcode-reader-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBarcodeWhite18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("barcode-white-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBarcodeWhite24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("barcode-white-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBarcode24Alt() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("barcode24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBarcodeWhite100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("barcodewhite100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBill12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("bill12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBiometricGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("biometric_gray_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBiometricGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("biometric_green_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBiometricOff22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("biometric-off-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBiometricOn22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("biometric-on-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBiometricRed26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("biometric_red_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlackNewPlus24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("black-new-plus-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlackNew2Plus24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("black-new2-plus-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlackPlus16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("black-plus-16", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlackPlus20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("black-plus-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlackPlus22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("black-plus-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlackPlus24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("black-plus-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueBarcode22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-barcode-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueBarcode26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-barcode-26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueBell24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-bell-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueCalculator20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-calculator-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueCalculator24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-calculator-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueCamera24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-camera-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueExcel22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-excel-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueMoney24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-money-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueMoneyBagWithCoins24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-money-bag-with-coins-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueNotepad24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-notepad-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueNotepad224() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-notepad2-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueRepeat24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-repeat-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueRepeat28() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-repeat-28", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueTruck22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-truck-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBlueTruck24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("blue-truck-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBoldGray20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("bold-gray-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBoldGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("bold-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBoxWhite24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("boxwhite24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBtnBgTools() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("btn_bg_tools", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBulletedListGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("bulleted-list-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBusinessAnalysis22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Business-Analysis-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBusinessAnalysis221() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Business-Analysis-221", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBusinessAnalysisDark22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("business-analysis-dark-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBusinessBook20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Business-Book-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBusinessBook22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("business_book_22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconBusinessBookDark20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("business-book-dark-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCalculator18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("calculator-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCalculator24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("calculator_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCalculatorBlue18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("calculator-blue-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCallGrey18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("call-grey-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCamera30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("camera_30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCamera40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Camera_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCancelSubscription24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cancel-subscription-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCashBook22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Cash-Book-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCashBookDark22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cash-book-dark-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCashBookNew22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cash_book_new_22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCategoryBgRestro() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("category-bg-restro", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCertificate24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("certificate_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconChangeUser24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("change_user_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconChatSupportBlue30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("chat-support-blue-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCheckBook20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("check-book-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCheckedCheckbox20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("checked-checkbox-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCheckedCheckbox25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("checked-checkbox-25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconClearSymbol25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("clearsymbol25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconClone24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("clone-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconClose17() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("close-17", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloseSign24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("close-sign-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloseWhite() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("close-white", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloseWindow40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("closewindow40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudBackupRestore48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud-backup-restore-48", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudDataProtection48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud-data-protection-48", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudDownload() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud-download", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud_gray_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud_green_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudProtect48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud-protect-48", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudRed26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud_red_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudStatusBg() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud-status-bg", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudTeaCup48() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud-tea-cup-48", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudUpload() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud-upload", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCloudUpload96() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("cloud-upload-96", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCoins32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Coins_32", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCoinsBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("coins_blue_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconComboChart22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("combo-chart-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCongratulationsStampTrans125() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("congratulations-stamp-trans-125", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconConvert24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Convert-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconConvertNew24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Convert-new-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCopyBlue30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("copy-blue-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconCustomer12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("customer12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconD5() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("d5", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconD6() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("d6", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDailySummary22New() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Daily-Summary-22-New", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDailySummaryDark22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("daily-summary-dark-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDashAnalyze20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("dash-analyze-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDashCustomer20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("dash-customer-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDashHelp20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("dash-help-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDashBill20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("dashbill-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDashMaster20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("dashmaster-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDashStaff20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("dashstaff-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDataBackup24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("data-backup-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDataBackupGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("databackup_gray_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDataBackupGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("databackup_green_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDatabaseAdministrator24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("database_administrator_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDatabaseRestore24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("database-restore-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDayAndNightGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("day-and-night-gray-26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDayView22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("day-view-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDeclineGreen40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("decline-green-40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDeclineRed40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("decline-red-40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDelete24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Delete_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDelete30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("delete-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDeleteBio24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("delete_bio_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDeleteBlack18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("deleteblack18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDineInBlack18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("dineinblack18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDineInWhite18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("dineinwhite18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDiscountBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("discount-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDontMiss200() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("dont-miss-200", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDoor24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("door_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDoorGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("door_gray_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDoorGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("door_green_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDoorRed26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("door_red_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconDownloadFromTheCloudRed24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("download-from-the-cloud-red-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconEmail24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("email_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconEmailGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("email_gray_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconEmailGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("email_green_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconEmailPost50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("email-post-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconEmailRed26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("email_red_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconError16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Error-16", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconError24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Error_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconExit18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Exit_18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconExit24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Exit_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconExitBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("exit-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconExitBlue24New() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("exit-blue-24-new", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconExitNew30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("exit-new-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconExpired18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("expired-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconExportPdf50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("export-pdf-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconEyeClose24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("eye_close_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconEyeLock100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("eye_lock_100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconEyeOpen24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("eye_open_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFactory20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("factory-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFavouriteOrange30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("favourite-orange-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFingerprintScan24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("fingerprint_scan_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFingerprintScan40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("fingerprint_scan_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFingerprintsScan40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("fingerprints_scan_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFireBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("fire-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFontStyleFormattingGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("font-style-formatting-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFooterHelpBlue22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("footer-help-blue-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFooterHelpBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("footer-help-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconFooterHelpBlue32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("footer-help-blue-32", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconGoBack24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("go-back-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconGoBack35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("go-back-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconGstCalculator24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("gstcalculator24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconHandRight24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("hand-right-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconHelp12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("help12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconHoldHandBlue20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("hold-hand-blue-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconHoldHandBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("hold-hand-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconHoldSearchBlue20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("hold-search-blue-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconHoldSearchBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("hold-search-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconHotDealFire24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("hot-deal-fire-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconHtIco() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ht-ico", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconI1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("i1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNoResult() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("icon_noresult", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNoResultSmall() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("icon_noresult_small", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconIcons8Email75() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("icons8_Email_75", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconIcons8Pdf275() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("icons8_PDF_2_75", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconIcons8Print75() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("icons8_Print_75", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconIdea20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("idea-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconImageUploadBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("image-upload-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconImport100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("import100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInclineGreen40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("incline-green-40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInclineRed40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("incline-red-40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInfoPopup24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Info_Popup_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInfoPopupBlue18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("info-popup-blue-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInternet30Gray() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("internet_30__gray", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInternet30GrayAlt() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("internet_30_gray", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInternet30Red() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("internet_30_red", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInternetOff22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("internet-off-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInternetOn22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("internet-on-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInvoiceNew24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("invoice-new-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInvoiceNew30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("invoice-new-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInvoice12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("invoice12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInvoice16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("invoice16", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconInvoice24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("invoice24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconItalicGray20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("italic-gray-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconItemBgRestro() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("item-bg-restro", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconKitchenNew30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("kitchen-new-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconKitchenwaresNew24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("kitchenwares-new-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLaptop24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("laptop-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLedger22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ledger-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconList24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("list-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconList12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("list12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLoading() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("loading", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLoadingBlue100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("loading-blue-100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLoadingBlue20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("loading-blue-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLoadingTrans30px() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("loading-trans-30px", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLock200() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("lock_200", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLockBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("lock-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLockGray16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("lock-gray-16", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLockGrey208() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("lock-grey-208", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLoginHeaderBg() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("login-header-bg", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLogo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("logo", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLogoPlaceholder() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("logo_placeholder", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLogoPlaceholderNew() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("logo_placeholder_new", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLogoTransparent() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("logo-transparent", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconLogoHolder() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("logoholder", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMailGrey18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("mail-grey-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMaintenance20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("maintenance-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMaintenance24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("maintenance-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMaintenanceBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("maintenance-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMaleUser24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("male-user-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMaleUser12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("maleuser12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMath18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("math-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMath12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("math12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMenuStoreWhite20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("menu-store-white-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMerchantAccountWhite52() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("merchant-account-white-52", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMinusRed22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("minus-red-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMoney24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Money_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMoney12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("money12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconMoney24Alt() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("money24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNetworkGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("network_gray_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNetworkGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("network_green_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNetworkRed24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("network_red_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewAccountingOrange24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-accounting-orange-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewCalculatorGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-calculator-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewCheckBook24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-check-book-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewCheckBookWhite22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-check-book-white-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewClickGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-click-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewCloudBackupRestoreBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-cloud-backup-restore-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewCustomerBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-customer-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewCustomerWhite22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-customer-white-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewCustomerWhite24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-customer-white-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewDocumentWhite22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-document-white-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewDocumentWhite24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-document-white-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewEmployee24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-employee-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewExpired24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-expired-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewFilterGray22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-filter-gray-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewInventoryOrange24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-inventory-orange-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewInvoiceGreen24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-invoice-green-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewInvoiceWhite24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-invoice-white-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewLayers24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-layers-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewLockGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-lock-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewLockLandscape24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-lock-landscape-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewLockedGray40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-locked-gray-40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewLogoutRed22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-logout-red-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewLogoutRed24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-logout-red-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewManufactureGreen24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-manufacture-green-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewMinusRed24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-minus-red-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewMoneyGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-money-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewPlusGreen24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-plus-green-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewPrint77() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-print-77", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewPrint277() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-print2-77", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewPurchaseGreen24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-purchase-green-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewPurchaseWhite22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-purchase-white-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewRefreshBlue22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-refresh-blue-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewRefreshGray18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-refresh-gray-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewRefreshGray22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-refresh-gray22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewRefreshGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-refresh-gray24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewReminderGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-reminder-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewReminderWhite22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-reminder-white-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewReportsYellow24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-reports-yellow-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewSettingsGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-settings-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewSettingsYellow24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-settings-yellow-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewShareBlue18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-share-blue-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewStarBlue22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-star-blue-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewStoreOrange24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-store-orange-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewToolsOrange24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("new-tools-orange-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNewLogo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("newlogo", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNoImageBlack100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("no-image-black-100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNoImageBlack30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("no-image-black-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNoImageGray100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("no-image-gray-100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNotification25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("notification_25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNotificationBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("notification_blue_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNotificationBlue26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("notification_blue_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNotificationSet24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("notification_set_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNotifications25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("notifications_25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNotifications40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("notifications_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNumberedListGray22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("numbered-list-gray-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconNumberedListGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("numbered-list-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconOk24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ok_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconOneClick24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("onelick-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconOnlineStoreTempSmall() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("onlinestoretempsmall", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconOpenBox22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("open-box-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconOpenedFolder22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("opened-folder-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconOutOfStock24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("out-of-stock-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconOutOfStockBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("out-of-stock-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconOutgoingData24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Outgoing_Data_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPaperMoney24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("paper_money_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPasswordCheck24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Password_Check_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPaste25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("paste25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPayMoney22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("pay-money-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPayQr125() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("pay-qr-125", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPaymentBankGray32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("payment-bank-gray-32", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPaymentCreditCard32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("payment-credit-card-32", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPaymentUpiGray32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("payment-upi-gray-32", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPaymentUpiScan125() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("payment-upi-scan-125", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPaymentWallet32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("payment-wallet-32", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPaymentMinus24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Paymentminus24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPaymentPlus24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("PaymentPlus24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPdf38() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("pdf-38", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPdfWhite24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("pdf-white-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPhoneBlue16() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("phone-blue-16", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPhoneBlue18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("phone-blue-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPieChart22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("pie-chart-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPlus18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("plus-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPlus23() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("plus-23", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPlus32() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Plus_32", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPlusGreen22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("plus-green-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPointsYellow30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("points-yellow-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosKitchenGray18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("pos-kitchen-gray-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosTableGray18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("pos-table-gray-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosBill18Black() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("posbill18black", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosBill18White() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("posbill18white", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosClientAccount18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("posclientaccount18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosConnected26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("posconnected26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosDelete18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("posdelete18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosDelete24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("posdelete24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosDisconnected26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("posdisconnected26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosInvoice18Black() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("posinvoice18black", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosLogo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("poslogo", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPosMoney18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("posmoney18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPostInvoice18White() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("postinvoice18white", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPowerBatteryEmpty26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("power_batteryempty_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPowerBatteryFull26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("power_batteryfull_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPowerBatteryGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("power_batterygreen_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPowerBatteryHalf26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("power_batteryhalf_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPowerBatteryRed26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("power_batteryred_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPowerGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("power_green_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPrint24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Print_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPrint241() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Print_241", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPrint40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Print_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPrintWhite20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("print-white-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPrintWhite24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("print-white-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPrintWhite241() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("print-white-241", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPrintWhite18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("printwhite18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPrivacy1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Privacy1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPrivacyGuard() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("PrivacyGuard", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconProductPh100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("productph100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconProfile() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("profile_icon", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconProfilePng() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("profile_icon_png", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconProfitabilityBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("profitability-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPurchaseOrder24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Purchase_Order_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPurchase12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("purchase12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconPurchase24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("purchase24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconQrCode40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("qr_code_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconQrCodeSmall() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("qr_code_small", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconQrCodeIcon50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("QRCodeIcon50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconQuestionsBlue18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("questions-blue-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconQuot24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("quot-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRatio12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ratio12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRazorpayLogo150() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("razorpay-logo-150", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconReceipt10() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("receipt10", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconReceipt12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("receipt12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRedoGray20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("redo-gray-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconReferEarn400() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("refer-earn-400", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRefreshWhite18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("refreshwhite18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconReminderIconBlack50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("ReminderIconBlack50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRemoveImage30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("remove_image_30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRepeatBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("repeat-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconReport12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("report12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconReportCard18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("reportcard18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconReportIcon12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("reporticon12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconReports12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("reports-12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRequestDemo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("requestdemo", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconResetBlue20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("reset-blue-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconResetRed20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("reset-red-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRestart24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Restart_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRestart40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Restart_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconRestroTotalBgGray() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("restro-total-bg-gray", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSad100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sad100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSad40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sad40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSafe24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("safe_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSale12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sale12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSampleInvoice() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sampleinvoice", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSave24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Save_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconScreenSharingWhite20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("screensharing-white-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconScrollDown52() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("scroll-down-52", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconScrollUp52() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("scroll-up-52", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSearch24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Search_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSearchBlue30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("searchblue30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSecureCloudBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("secure-cloud-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSecureCloudBlue30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("secure-cloud-blue-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSendEmail38() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("send-email-38", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSendSms24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("send_sms_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconServices24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("services24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSettings24Blue() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Settings_24_Blue", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSettings12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("settings12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconShieldGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("shield_gray_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconShieldGray261() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("shield_gray_261", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconShieldGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("shield_green_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconShieldRed26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("shield_red_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconShutdown20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("shutdown-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconShutdown24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("shutdown-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconShutdown30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("shutdown-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSmallBusiness22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("small-business-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSms242() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("SMS_24__2_", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSms38() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sms-38", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSmsBg300() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sms-bg-300", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSmsGray26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sms_gray_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSmsGreen26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sms_green_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSmsRed26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sms_red_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSms100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sms100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSpeakerBlue30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("speaker-blue-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStackOfMoney22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("stack-of-money-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStaff12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("staff12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStarBlue22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("star-blue-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStatisticDocumentNew30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("statistic-document-new-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStockSummary22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Stock-Summary-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStockSummaryDark22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("stock-summary-dark-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStockbox20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("stockbox-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreBlueReset30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-blue-reset-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreCloseGreen35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-close-green-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreCloseRed35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-close-red-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreCollectionBlue22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-collection-blue-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreCongratSettings50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-congrat-settings-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreCopyBlack50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-copy-black-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreCopyBlue25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-copy-blue-25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreCopyGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-copy-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreFacebookBlue50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-facebook-blue-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreFreePromo() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-free-promo", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreGrayOpen35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-gray-open-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreItemSearchBlue23() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-item-search-blue-23", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreLeftView35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-left-view-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreLinkCopyGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-link-copy-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreLinkDarkGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-link-darkgray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreMailBlue25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-mail-blue-25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreMoney50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-money-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreOnline35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-online-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreOnlineOrderApp() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-online-order-app", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStorePrintBlue30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-print-blue-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStorePromo300() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-promo-300", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStorePromoAcceptPayment() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-promo-accept-payment", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStorePromoAppTrans() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-promo-app-trans", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStorePromoDomainReg() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-promo-domain-reg", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStorePromoteYt() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-promote-yt", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStorePublish() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-publish", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreQrBg() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-qr-bg", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreQrBgNew() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-qr-bg-new", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreQrCode24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-qr-code-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreQrCode24New() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-qr-code-24-new", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreQrCodeGray24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-qr-code-gray-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreShare50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-share-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreShareNew24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-share-new-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreTagsBlue22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-tags-blue-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreTwitterBlue50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-twitter-blue-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreUnpublish() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-unpublish", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreView35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-view-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreWarehouse50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-warehouse-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconStoreWhatsappGreen50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("store-whatsapp-green-50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSuggestDrop() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("suggest-drop", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSuggestDropLeft() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("suggest-drop-left", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSwitchCamera30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("switch_camera_30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSwitchCamera40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Switch_Camera_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSyncActive() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sync-active", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSyncNotActive() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("sync-not-active", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconSynchronize50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("synchronize_50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTableTopView24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("table-top-view-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTableTopViewNew30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("table-top-view-new-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTakeawayBlack18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("takeawayblack18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTakeawayWhite18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("takeawaywhite18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTax12() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("tax12", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTechnicalSupport100() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("technical-support-100", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTemp58mmStyle1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("temp-58mm-style1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTemp72mmStyle1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("temp-72mm-style1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTemp72mmStyle2() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("temp-72mm-style2", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTemp72mmStyle4() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("temp-72mm-style4", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTempA41() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("temp-a4-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTempA4Style1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("temp-a4-style1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTempA4Logo1() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("temp_a4logo_1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTempA51() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("temp-a5-1", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTestSmsBlue25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("test-sms-blue-25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTestSync35() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("test-sync-35", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTestWhatsappBlue25() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("test-whatsapp-blue-25", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTickBox24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("tick_box_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTimeMachine18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("timemachine18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconToastBg() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("toastbg", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTouchId50() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("TouchId50", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconTransBlackBg() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("transblackbg", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUnchecked24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("unchecked_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUncheckedCheckbox20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("unchecked-checkbox-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUnderlineGray20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("underline-gray-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUndoGray20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("undo-gray-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUnlockBlue20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("unlock-blue-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUpDown18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("up-down-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUpDown24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("up-down-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUpdateOff22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("update-off-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUpdateOn22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("update-on-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUpgrade() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("upgrade", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUpload18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Upload_18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUpload27() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("upload-27", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUpload30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("upload_30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUpload40() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Upload_40", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUploadCloud24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("upload_cloud_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUploadCloudStatus24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("upload-cloud-status-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUploadCloudWhite28() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("upload-cloud-white-28", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUploadToCloudBlue24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("upload-to-cloud-blue-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUploadToCloudBlue30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("upload-to-cloud-blue-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUploadToTheCloudBlue224() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("upload-to-the-cloud-blue2-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUserGroups24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("user_groups_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUserIconPngSmall() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("user_icon_png_small", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUserIconPngTrans() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("user_icon_png_trans", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconUserIconTransparent() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("user_icon_transparent", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconVendingMachine24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("Vending_Machine_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconVerifiedBadgeBlue20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("verified-badge-blue-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconView() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("view", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconVpn24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("VPN_24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconWarehouseWhite20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("warehouse-white-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconWebSearch26() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("web_search_26", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconWebSearchBlue18() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("web-search-blue-18", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconWebSearchBlue20() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("web-search-blue-20", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconWhatsapp38() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("whatsapp-38", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconWhiteExcel24() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("white-excel-24", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconYoutubeBlue22() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("youtube-blue-22", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
    
    '''<summary>
    '''  Looks up a localized resource of type System.Drawing.Bitmap.
    '''</summary>
    Friend ReadOnly Property IconYoutubeRed30() As System.Drawing.Bitmap
        Get
            Dim obj As Object = ResourceManager.GetObject("youtube-red-30", resourceCulture)
            Return CType(obj,System.Drawing.Bitmap)
        End Get
    End Property
End Module
