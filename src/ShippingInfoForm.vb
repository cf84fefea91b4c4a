' Lets the user edit a document's shipping details: delivery note, vehicle, shipping method,
' transporter name and GSTIN, and miscellaneous notes. The caller fills the public fields,
' including _documentType, before the form loads. On load those fields are copied into the
' controls. Leave handlers normalise the case of the text boxes. Save writes the trimmed values
' back to PurchaseEntryForm, InvoiceForm2 or InvoiceForm, chosen by the document type, and then
' closes.
Imports System.Data.SqlServerCe

Public Class ShippingInfoForm

    Dim cp As String = BillingData.GetConnectionString()
    Dim cn As New SqlCeConnection(cp)

    ''' <summary>
    ''' Callers must set these before the form loads. _documentType picks where Save writes, and if
    ''' it is left empty the form closes straight away.
    ''' </summary>
    Public _documentType As String = String.Empty
    Public _deliveryNote As String = String.Empty
    Public _vehicleNo As String = String.Empty
    Public _shippingMethod As String = String.Empty
    Public _transporterName As String = String.Empty
    Public _transporterGstin As String = String.Empty
    Public _miscellaneous As String = String.Empty

    Dim statusInvoice As Boolean = False

    Private Sub frmpurchaseoptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With no document type, Save would have no target, so the dialog closes before any
        ' control is filled.
        If _documentType = String.Empty Then
            Me.Close()
            Exit Sub
        End If


        setinitialstuff()


    End Sub

    Private Sub setinitialstuff()
        DeliveryNoteBox.Text = _deliveryNote
        VehicleNoBox.Text = _vehicleNo

        ' Only these two methods are restored. Any other value, including empty, falls back to the
        ' first combo item, which is then what Save writes.
        If _shippingMethod = "BY HAND" OrElse _shippingMethod = "BY ROAD" Then
            ShippingMethodCombo.SelectedItem = _shippingMethod
        Else
            ShippingMethodCombo.SelectedIndex = 0
        End If

        TransporterNameBox.Text = _transporterName
        TransporterGstinBox.Text = _transporterGstin
        MiscBox.Text = _miscellaneous
    End Sub

    Private Sub txtdelnote_Leave(sender As Object, e As EventArgs) Handles DeliveryNoteBox.Leave
        ' The text is upper-cased on leaving the box, so what Save later trims is already in upper
        ' case.
        DeliveryNoteBox.Text = DeliveryNoteBox.Text.ToUpper
    End Sub

    Private Sub txttransportergstin_Leave(sender As Object, e As EventArgs) Handles TransporterGstinBox.Leave
        TransporterGstinBox.Text = TransporterGstinBox.Text.ToUpper
    End Sub

    Private Sub VehicleNoBox_Leave(sender As Object, e As EventArgs) Handles VehicleNoBox.Leave
        VehicleNoBox.Text = VehicleNoBox.Text.ToUpper
    End Sub

    Private Sub TransporterNameBox_Leave(sender As Object, e As EventArgs) Handles TransporterNameBox.Leave
        ' Surrounding spaces are trimmed before the name is passed to AppUtilities.ToTitleCase.
        TransporterNameBox.Text = AppUtilities.ToTitleCase(Trim(TransporterNameBox.Text))
    End Sub

    Private Sub Form66_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        ' Escape closes without saving, so the target form's fields stay unchanged.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
            Exit Sub
        End If

        ' Modifiers must equal Control exactly, so Ctrl+Shift+S does not save. Selecting the
        ' button first moves focus away, which fires the focused box's Leave handler and
        ' normalises its text before the click reads it.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveButton.Select()
            SaveButton.PerformClick()
            e.Handled = True
            Exit Sub
        End If

    End Sub

    Private Sub btnsave_Click(sender As Object, e As EventArgs) Handles SaveButton.Click

        ' The match is exact and case-sensitive. An unrecognised type writes nothing, but the form
        ' still closes.
        Select Case _documentType

            Case "PURCHASE"

                PurchaseEntryForm.DeliveryNote = Trim(DeliveryNoteBox.Text)
                PurchaseEntryForm.VehicleNo = Trim(VehicleNoBox.Text)

                PurchaseEntryForm.ShippingMethod = CStr(ShippingMethodCombo.SelectedItem)
                PurchaseEntryForm.TransporterName = Trim(TransporterNameBox.Text)
                PurchaseEntryForm.TransporterGstin = Trim(TransporterGstinBox.Text)
                PurchaseEntryForm.MiscDetails = Trim(MiscBox.Text)
            Case "INVOICE"

                InvoiceForm2.ShippingReferenceNo = Trim(DeliveryNoteBox.Text)
                InvoiceForm2.ShippingVehicleNo = Trim(VehicleNoBox.Text)

                InvoiceForm2.ShippingMethod = CStr(ShippingMethodCombo.SelectedItem)
                InvoiceForm2.ShippingTransporter = Trim(TransporterNameBox.Text)
                InvoiceForm2.ShippingTransporterGstin = Trim(TransporterGstinBox.Text)
                InvoiceForm2.ShippingMisc = Trim(MiscBox.Text)

            Case "PRO INVOICE"

                InvoiceForm.DeliveryNoteNo = Trim(DeliveryNoteBox.Text)
                InvoiceForm.ShippingVehicleNo = Trim(VehicleNoBox.Text)

                InvoiceForm.Shipping = CStr(ShippingMethodCombo.SelectedItem)
                InvoiceForm.ShippingTransporter = Trim(TransporterNameBox.Text)
                InvoiceForm.ShippingTransporterGSTIN = Trim(TransporterGstinBox.Text)
                InvoiceForm.Misc = Trim(MiscBox.Text)

        End Select

        Me.Close()

    End Sub
End Class
