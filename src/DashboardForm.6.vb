Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form

#Region " Ribbon Tool Clicked "

    ''' <summary>
    ''' Every menu handler here follows one pattern. It returns quietly if HasOtherOpenForms reports
    ''' another form open, and it opens the target only if it is not already visible. Show(Me) makes
    ''' the dashboard the owner, so the window stays above it and is minimized and closed with it.
    ''' </summary>
    Private Sub OpenMenuWindow01(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bezo.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingSale.Visible = False Then
                ' The Visible check also stops a second LogMenuClick when the menu is clicked
                ' while the window is already open.
                FrmTradingSale.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow02(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bflx.Click
        If HasOtherOpenForms() = False Then
            If LcSale1.Visible = False Then
                LcSale1.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow03(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bezt.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingPurchase.Visible = False Then
                FrmTradingPurchase.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow04(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bezu.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingSaleReturn.Visible = False Then
                FrmTradingSaleReturn.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow05(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bezv.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingPurcReturn.Visible = False Then
                FrmTradingPurcReturn.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow06(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bezw.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingEstimate.Visible = False Then
                FrmTradingEstimate.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow07(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bezx.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingOrder.Visible = False Then
                FrmTradingOrder.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow08(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bezy.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingStockJournal.Visible = False Then
                FrmTradingStockJournal.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow09(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfaa.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingDelivery.Visible = False Then
                FrmTradingDelivery.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfab.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingDeliveryReturn.Visible = False Then
                FrmTradingDeliveryReturn.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfac.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingReceipt.Visible = False Then
                FrmTradingReceipt.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow12(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgp.Click
        If HasOtherOpenForms() = False Then
            If FrmUserInterfaceSetupSetup.Visible = False Then
                FrmUserInterfaceSetupSetup.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow13(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgq.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingCurrency.Visible = False Then
                FrmTradingCurrency.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow14(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgr.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingTaxLedger.Visible = False Then
                FrmTradingTaxLedger.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow15(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfdq.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingItem.Visible = False Then
                FrmTradingItem.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow16(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfdk.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingGersFrm.Visible = False Then
                FrmTradingGersFrm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow17(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfdl.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingLedger.Visible = False Then
                FrmTradingLedger.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow18(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfet.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingStockBarCode.Visible = False Then
                FrmTradingStockBarCode.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow19(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfeu.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingLedgerBarCode.Visible = False Then
                FrmTradingLedgerBarCode.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow20(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgt.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingUnit.Visible = False Then
                FrmTradingUnit.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow21(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgu.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingUnitTwo.Visible = False Then
                FrmTradingUnitTwo.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow22(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfad.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingDebitNote.Visible = False Then
                FrmTradingDebitNote.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow23(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfei.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingCreditNote.Visible = False Then
                FrmTradingCreditNote.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow24(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfaf.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingTermsPayment.Visible = False Then
                FrmTradingTermsPayment.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow25(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfic.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingPayrollSetting.Visible = False Then
                FrmTradingPayrollSetting.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow26(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfid.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingPayments.Visible = False Then
                FrmTradingPayments.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow27(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfir.Click
        If HasOtherOpenForms() = False Then
            If LcReceiptsVoucherSetup.Visible = False Then
                LcReceiptsVoucherSetup.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow28(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfis.Click
        If HasOtherOpenForms() = False Then
            If LcReceipts.Visible = False Then
                LcReceipts.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow29(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgj.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingAccountSetupLedger.Visible = False Then
                FrmTradingAccountSetupLedger.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow30(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgs.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingCurrencyList.Visible = False Then
                FrmTradingCurrencyList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow31(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfds.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingItemDetails.Visible = False Then
                FrmTradingItemDetails.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow32(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgm.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingAccountSetupGroup.Visible = False Then
                FrmTradingAccountSetupGroup.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow33(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgn.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingUnitList.Visible = False Then
                FrmTradingUnitList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow34(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgo.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingUnitTwoList.Visible = False Then
                FrmTradingUnitTwoList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes this form, the sender and the event args as one array to NumericTypes.Execute. Any
    ''' gating for this menu item happens there, not here.
    ''' </summary>
    Private Sub ForwardMenuEvent35(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfea.Click
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub OpenMenuWindow36(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfeb.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingCreditNoteList.Visible = False Then
                FrmTradingCreditNoteList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow37(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfia.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingTermsPaymentList.Visible = False Then
                FrmTradingTermsPaymentList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow38(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgz.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingLedgerList.Visible = False Then
                FrmTradingLedgerList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow39(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bffr.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingBrandList.Visible = False Then
                FrmTradingBrandList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow40(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfah.Click
        If HasOtherOpenForms() = False Then
            If LcReceiptsVoucherList.Visible = False Then
                LcReceiptsVoucherList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenReportByBusinessType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfai.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingPaymentList.Visible = False Then
                FrmTradingPaymentList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow42(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfak.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingPayrollSettingList.Visible = False Then
                FrmTradingPayrollSettingList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow43(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfal.Click
        If HasOtherOpenForms() = False Then
            If LcReceiptsList.Visible = False Then
                LcReceiptsList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow44(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgi.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingAccountSetupLedgerList.Visible = False Then
                FrmTradingAccountSetupLedgerList.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub ForwardMenuEvent45(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfam.Click
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub OpenMenuWindow46(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfan.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingSalesReport.Visible = False Then
                FrmTradingSalesReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub ForwardMenuEvent47(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfao.Click
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub OpenMenuWindow48(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If HasOtherOpenForms() = False Then
            If FrmApplicationSetup.Visible = False Then
                FrmApplicationSetup.Show(Me)
            End If
        End If
    End Sub

    Private Sub RunDefaultAction(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If HasOtherOpenForms() = False Then
            InitializeDashboard2()
        End If
    End Sub

    Private Sub ForwardMenuEvent50(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfee.Click
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub OpenMenuWindow51(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfef.Click
        If HasOtherOpenForms() = False Then
            If CashBookReportForm.Visible = False Then
                CashBookReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow52(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfga.Click
        If HasOtherOpenForms() = False Then
            If lcReceiptReport.Visible = False Then
                lcReceiptReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow53(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfaq.Click
        If HasOtherOpenForms() = False Then
            If SaleReturnReportForm.Visible = False Then
                SaleReturnReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow54(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfas.Click
        If HasOtherOpenForms() = False Then
            If SaleReturnReportForm.Visible = False Then
                SaleReturnReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow55(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfim.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingStockVsReceiptAndPayment.Visible = False Then
                FrmTradingStockVsReceiptAndPayment.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow56(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfer.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingSaleReportNew.Visible = False Then
                FrmTradingSaleReportNew.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow57(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfed.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingPurchaseReportNew.Visible = False Then
                FrmTradingPurchaseReportNew.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow58(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfmg.Click
        If HasOtherOpenForms() = False Then
            If FrmStockAvailableReport.Visible = False Then
                FrmStockAvailableReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow59(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfml.Click
        If HasOtherOpenForms() = False Then
            If FrmStockAvailableReportNew.Visible = False Then
                FrmStockAvailableReportNew.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow60(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfdh.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingLedgerStatement.Visible = False Then
                FrmTradingLedgerStatement.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow61(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfdz.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingCreditLimits.Visible = False Then
                FrmTradingCreditLimits.Show(Me)
                LogMenuClick(sender)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow62(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgd.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingBalanceSheet.Visible = False Then
                FrmTradingBalanceSheet.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenGstSaleReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgk.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingGSTSale.Visible = False Then
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTSALECOMPATIBLE"
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow64(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfij.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingProfitAndLoseAccountReport.Visible = False Then
                FrmTradingProfitAndLoseAccountReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow65(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfil.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingClosingStock.Visible = False Then
                FrmTradingClosingStock.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenGstPurchaseReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfgl.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingGstPurchase.Visible = False Then
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTPURCHASECOMPATIBLE"
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenReportByBusinessType2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfjn.Click
        If HasOtherOpenForms() = False Then
            ' The comparison is exact and case-sensitive. A value such as "general" or an empty
            ' string goes to Case Else, which opens the same InvoiceBuilder as "General".
            Select Case BusinessType
                Case "General"
                    If InvoiceForm2.Visible = False Then InvoiceForm2.Show(Me)
                    Exit Select
                Case "Point of Sale"
                    If BillingForm2.Visible = False Then BillingForm2.Show(Me)
                    Exit Select
                Case "Restaurant"
                    If BillingForm3.Visible = False Then BillingForm3.Show(Me)
                    Exit Select
                Case "Professional"
                    If InvoiceForm.Visible = False Then InvoiceForm.Show(Me)
                    Exit Select
                Case Else
                    If InvoiceForm2.Visible = False Then InvoiceForm2.Show(Me)
                    Exit Select
            End Select
        End If
    End Sub

    Private Sub OpenRestaurantOrSalesReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfjo.Click
        If HasOtherOpenForms() = False Then
            ' Only the exact text "Restaurant" opens the restaurant report. Every other business
            ' type, including an unset one, gets InvoiceList.
            If BusinessType = "Restaurant" Then
                If FrmRestaurantSalesReport.Visible = False Then
                    FrmRestaurantSalesReport.Show(Me)
                End If
            Else
                If InvoiceListForm.Visible = False Then
                    InvoiceListForm.Show(Me)
                End If
            End If
        End If
    End Sub

    Private Sub CheckPaymentReceivedPermission(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bezb.Click
        If HasOtherOpenForms() = False Then
            ' The rights check comes before the visibility check. A denied user sees the alert and
            ' nothing is shown, even if the form is already open.
            If Not UserRights.IsAllowed("payment_received_report", "View") Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If SaleReturnReportForm.Visible = False Then
                SaleReturnReportForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenReportByBusinessTypeReverse(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfco.Click
        If HasOtherOpenForms() = False Then
            Select Case BusinessType
                Case "General"
                    If InvoiceForm2.Visible = False Then InvoiceForm2.Show(Me)
                    Exit Select
                Case "Professional"
                    If InvoiceForm.Visible = False Then InvoiceForm.Show(Me)
                    Exit Select
                Case "Point of Sale"
                    If BillingForm2.Visible = False Then BillingForm2.Show(Me)
                    Exit Select
                Case "Restaurant"
                    If BillingForm3.Visible = False Then BillingForm3.Show(Me)
                    Exit Select
                Case Else
                    If InvoiceForm2.Visible = False Then InvoiceForm2.Show(Me)
                    Exit Select
            End Select
        End If
    End Sub

    Private Sub OpenMenuWindow71(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfcr.Click
        If HasOtherOpenForms() = False Then
            If QuotationForm.Visible = False Then
                QuotationForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow72(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfcp.Click
        If HasOtherOpenForms() = False Then
            If PurchaseEntryForm.Visible = False Then
                PurchaseEntryForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow73(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfct.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingRegularSaleSetting.Visible = False Then
                FrmTradingRegularSaleSetting.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow74(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfcq.Click
        If HasOtherOpenForms() = False Then
            If CustomerAccountForm.Visible = False Then
                CustomerAccountForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow75(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfew.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingOtherStock.Visible = False Then
                FrmTradingOtherStock.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow76(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bfev.Click
        If HasOtherOpenForms() = False Then
            If FrmTradingOtherStockList.Visible = False Then
                FrmTradingOtherStockList.Show(Me)
            End If
        End If
    End Sub

    Private Sub CheckPermissionBeforeOpen(sender As Object, e As EventArgs) Handles bezd.Click
        If HasOtherOpenForms() = False Then
            If Not UserRights.IsRestrictedMode Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If Not (FrmTransactionEdit.Visible) Then
                FrmTransactionEdit.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow78(sender As Object, e As EventArgs) Handles bfdy.Click
        If HasOtherOpenForms() = False Then
            If NumberProperties1.Visible = False Then
                NumberProperties1.Show(Me)
            End If
        End If
    End Sub

    Private Sub CheckWeltazoEdition(sender As Object, e As EventArgs)
        If HasOtherOpenForms() = False Then
            AppInfo.Edition.Contains("Weltazo")
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs each time the supplier panel gains focus, so the list is reloaded on every entry.
    ''' </summary>
    Private Sub RefreshSuppliers(sender As Object, e As EventArgs) Handles bfhn.Enter
        LoadSuppliers()
    End Sub

    ''' <summary>
    ''' Starts the supplier balance load on _backgroundWorkerStock. Clicks made while a load is
    ''' still running are ignored, not queued. RunWorkerAsync throws InvalidOperationException if
    ''' called while IsBusy is True.
    ''' </summary>
    Friend Sub LoadSuppliers()

        If _backgroundWorkerStock.IsBusy <> True Then

            ' Handlers must be attached only once. Adding them again on each call would run
            ' FetchSupplierBalances and OnSupplierLoadCompleted once per attached copy.
            If _isRowSelectable Then
                AddHandler _backgroundWorkerStock.DoWork, AddressOf FetchSupplierBalances
                AddHandler _backgroundWorkerStock.RunWorkerCompleted, AddressOf OnSupplierLoadCompleted
                _isRowSelectable = False
            End If

            ' Shows the loading label and hides the grid until OnSupplierLoadCompleted sets the
            ' final state.
            ThirdLabel.Visible = True
            FirstDataGrid.Visible = False

            _backgroundWorkerStock.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it must not touch any control. Results go back only through
    ''' _salesDataTable.
    ''' </summary>
    Private Sub FetchSupplierBalances(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Using Con As New SqlCeConnection(_connectionString)
            Using CMd As New SqlCeCommand("SELECT Id, CompanyName, ContactNo from SupplierRegister where Deleted = 0 Order By Id Desc", Con)
                Using DA As New SqlCeDataAdapter(CMd)
                    ' A new table is built on every run, so adding the Balance column below never
                    ' collides with one left from an earlier load.
                    _salesDataTable = New DataTable
                    DA.Fill(_salesDataTable)
                End Using
            End Using
        End Using

        ' Balance is not a database column. It is filled per row from the ledger after the query
        ' returns.
        _salesDataTable.Columns.Add("Balance", GetType(Decimal))
        ' i follows the For Each position so that Rows(i) is the same row as Row.
        Dim i As Integer = 0
        For Each Row As DataRow In _salesDataTable.Rows
            ' Rows whose Id renders as empty text are skipped and keep a null Balance.
            If Row("Id").ToString <> "" Then
                Dim Bal As Decimal = BillingData.GetAccountBalance(Row("Id").ToString, "SUPPLIER")
                ' The sign is flipped before storing. For example, a ledger balance of -2500 is
                ' stored as 2500, and 800 is stored as -800.
                _salesDataTable.Rows(i)("Balance") = Bal * -1
            End If

            i += 1
        Next

        i = 0
        ' After this filter, rows with a stored Balance of zero or below are removed. With the
        ' flipped sign, the kept rows are those whose ledger balance was below zero.
        AppUtilities.DeleteFilteredRows(_salesDataTable, "Balance >= 0")

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the worker finishes, so control updates are allowed here.
    ''' </summary>
    Private Sub OnSupplierLoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ThirdLabel.Visible = False

        ' Formats the column at index 2 with Indian digit grouping. With a grouping format such as
        ' N2, 1234567.5 shows as 12,34,567.50.
        FirstDataGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")

        ' DataViewRowState.CurrentRows leaves out rows in the Deleted state, so rows dropped by
        ' the Balance filter are not counted even if they are only marked deleted.
        If _salesDataTable.Select("", "", DataViewRowState.CurrentRows).Count <= 0 Then
            FourthPictureBox.Visible = True
            FirstDataGrid.Visible = False
        Else
            FourthPictureBox.Visible = False
            FirstDataGrid.Visible = True
        End If

        ' _forceEmpty overrides the check above. The empty-state picture is shown and the grid
        ' hidden whether or not rows were found.
        If _forceEmpty Then
            FourthPictureBox.Visible = True
            FirstDataGrid.Visible = False
        End If

        ' Set before DataSource so the rows created by binding take the 30-pixel height.
        FirstDataGrid.RowTemplate.Height = 30
        FirstDataGrid.DataSource = _salesDataTable
        ' Relies on column 0 being the Id column from the query. Id is kept in the data but hidden
        ' from view.
        FirstDataGrid.Columns(0).Visible = False
    End Sub

    ''' <summary>
    ''' Binding selects the first row by default. Clearing it leaves the list with no row
    ''' highlighted after each reload.
    ''' </summary>
    Private Sub OnSupplierGridBound(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles FirstDataGrid.DataBindingComplete
        FirstDataGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Runs each time the customer panel gains focus, reloading the customer summary on every
    ''' entry.
    ''' </summary>
    Private Sub RefreshCustomers(sender As Object, e As EventArgs) Handles bfho.Enter
        LoadCustomers()
    End Sub

    ''' <summary>
    ''' Starts the customer summary load on _backgroundWorkerExpense. A call made while that worker
    ''' is busy does nothing.
    ''' </summary>
    Friend Sub LoadCustomers()

        If _backgroundWorkerExpense.IsBusy <> True Then
            ' Columns and handlers are set up only once. Adding a column name that already exists
            ' throws DuplicateNameException, and extra handler copies would run the load more than
            ' once.
            If _customerWorkerNeedsSetup Then
                _customerTable.Columns.Add("FullName", GetType(String))
                _customerTable.Columns.Add("Type", GetType(String))
                _customerTable.Columns.Add("Amount", GetType(Decimal))
                AddHandler _backgroundWorkerExpense.DoWork, AddressOf LoadDailyTransactions
                AddHandler _backgroundWorkerExpense.RunWorkerCompleted, AddressOf OnDailyTransactionsCompleted
                _customerWorkerNeedsSetup = False
            End If

            ' Clear removes the rows but keeps the columns added above, so each load starts from
            ' an empty table with the same layout.
            _customerTable.Clear()

            ' The grid stays hidden until OnDailyTransactionsCompleted runs.
            SecondDataGrid.Visible = False
            _backgroundWorkerExpense.RunWorkerAsync()
        End If
    End Sub
End Class
