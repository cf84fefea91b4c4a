' Fills the invoice form's item-entry fields for one stock serial. The serial row supplies the
' product id, serial number and prices. A product price list can supply prices when the serial has
' none, and the active product master row supplies name, units, discount, description, cess and
' any price still missing. Sale prices are chosen by _priceCategory and, on GST invoices whose
' stored prices include tax, divided back to a net amount using the product's rate, or an apparel
' or footwear rate when the price is under a limit. Text-change handlers are detached while fields
' are set in code and reattached afterwards. The method ends either by clicking AddButton when
' AutoAddItem is on, or by calling ShowProductDetails while the shared _connection is open.
Imports System.Data.SqlServerCe

Partial Public Class InvoiceForm
	Inherits Form

	Friend Sub LoadProductDetails(ByVal SerialId As String)

		' An empty Id skips everything, including ClearForm, so the current entry is left as it
		' is.
		If SerialId <> "" Then

			' Both flags are set to True before any field changes, and nothing in this method sets
			' them back.
			IsTabNavigating = True
			IsListSuppressed = True
			' Detached so that setting the text in code does not fire FilterProductSuggestions; it
			' is reattached near the end whether or not the product row is found.
			RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
			ClearForm()
			' Each local stays String.Empty when its column is DBNull or no row is found, and
			' later branches test for that empty value rather than for DBNull. tax ends up holding
			' the sale price picked by _priceCategory, and disc the minimum sale price.
			Dim prods As String = String.Empty
			Dim disc As String = String.Empty
			Dim tax As String = String.Empty
			Dim mrp As String = String.Empty
			Dim srno As String = String.Empty
			Dim NewRate As String = String.Empty

			' Only the first matching row is read. If none matches, prods stays empty and the
			' product query below finds nothing.
			Dim seri As String = "Select SerialNo, ProductId, MinSalePrice, SalePrice, SalePrice2, SalePrice3, MRP FROM StockSerials WHERE Id = @Id"
			Using cn As New SqlCeConnection(_connectionString)
				Using cmd As New SqlCeCommand(seri, cn)
					cmd.Parameters.AddWithValue("Id", SerialId)
					cn.Open()
					Using dr As SqlCeDataReader = cmd.ExecuteReader
						If dr.Read Then
							If dr("ProductId") IsNot DBNull.Value Then prods = dr("ProductId").ToString
							If dr("MinSalePrice") IsNot DBNull.Value Then disc = dr("MinSalePrice").ToString
							' Categories 0, 1 and 2 pick SalePrice, SalePrice2 and SalePrice3, and
							' any other value falls back to SalePrice. For example, _priceCategory
							' = 1 with SalePrice2 null leaves tax empty even when SalePrice has a
							' value.
							Select Case _priceCategory
								Case 0
									If dr("SalePrice") IsNot DBNull.Value Then tax = dr("SalePrice").ToString
								Case 1
									If dr("SalePrice2") IsNot DBNull.Value Then tax = dr("SalePrice2").ToString
								Case 2
									If dr("SalePrice3") IsNot DBNull.Value Then tax = dr("SalePrice3").ToString
								Case Else
									If dr("SalePrice") IsNot DBNull.Value Then tax = dr("SalePrice").ToString
							End Select
							If dr("MRP") IsNot DBNull.Value Then mrp = dr("MRP").ToString
							If dr("SerialNo") IsNot DBNull.Value Then srno = dr("SerialNo").ToString
						End If
					End Using
				End Using
			End Using

			' The price list is used only when the serial gave no sale price for the current
			' category and the dashboard setting allows it.
			If tax = String.Empty Then
				If My.Forms.DashboardForm.UseProductPriceList Then
					Dim p As String() = BillingData.GetProductPrices(prods)
					' Parsed as (p(2) = String.Empty) = False, so the list is used only when
					' element 2 is non-empty. Element 0 then replaces mrp and element 1 replaces
					' disc. Elements 2, 3 or 4 give tax for categories 0, 1 or 2, and other
					' categories use element 2, matching the serial column choice above.
					If p(2) = String.Empty = False Then
						If p(0) <> String.Empty Then
							mrp = p(0)
						Else
							mrp = String.Empty
						End If
						If p(1) <> String.Empty Then
							disc = p(1)
						Else
							disc = String.Empty
						End If
						Select Case _priceCategory
							Case 0
								tax = p(2)
							Case 1
								tax = p(3)
							Case 2
								tax = p(4)
							Case Else
								tax = p(2)
						End Select
					End If

				End If
			End If

			' Becomes True only after an active product row (Status = 1) is read, and it gates the
			' ShowProductDetails call at the end.
			Dim Add As Boolean = False
			seri = "Select ProductName, SalePrice, UoM, SaleDiscount, Description, SerialTracking, MinSalePrice, MRP, SalePrice2, SalePrice3, CessRate, IgstRate, SecondUnit from ProductMaster where Id = @Id and Status = 1"
			Using cn As New SqlCeConnection(_connectionString)
				Using cmd As New SqlCeCommand(seri, cn)
					cmd.Parameters.AddWithValue("Id", prods)
					cn.Open()
					Using dr As SqlCeDataReader = cmd.ExecuteReader
						If dr.Read = True Then
							If dr("ProductName") IsNot DBNull.Value Then
								RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
								ItemTextBox.Text = dr("ProductName").ToString
								AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
							End If

							' Detached so that filling the unit combo does not run
							' ProcessItemLookup; reattached once the unit text is set.
							RemoveHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup
							' With Defaults.ShowLogo True, the combo is rebuilt from the product's
							' UoM and SecondUnit, with UoM shown. Otherwise only the text is set
							' to UoM, or blanked when UoM is null. Both paths clear
							' _firstUnitPricesSaved.
							If Defaults.ShowLogo = True Then
								UomComboBox.DataSource = Nothing
								UomComboBox.Items.Clear()
								If dr("UoM") IsNot DBNull.Value Then
									UomComboBox.Items.Add(dr("UoM").ToString)
									UomComboBox.Text = dr("UoM").ToString
								End If
								If dr("SecondUnit") IsNot DBNull.Value Then
									UomComboBox.Items.Add(dr("SecondUnit").ToString)
								End If
								_firstUnitPricesSaved = False
							Else
								If dr("UoM") IsNot DBNull.Value Then
									UomComboBox.Text = dr("UoM").ToString
								Else
									UomComboBox.Text = ""
								End If
								_firstUnitPricesSaved = False
							End If
							AddHandler UomComboBox.SelectedIndexChanged, AddressOf ProcessItemLookup

							' productCategory is looked up by id. itemType is looked up by the
							' text now in ItemTextBox, which is the product name only when
							' ProductName was not null. Both feed the apparel and footwear rate
							' overrides below.
							Dim productCategory As String = BillingData.GetProductType(prods)
							Dim itemType As String = BillingData.GetProductTypeByName(ItemTextBox.Text)

							' Empty tax means neither the serial nor the price list gave a price,
							' so MRP, minimum price and sale price all come from ProductMaster.
							' The Else branch instead reworks the values already gathered.
							If tax = String.Empty Then
								If dr("MRP") IsNot DBNull.Value Then mrp = dr("MRP").ToString

								If dr("MinSalePrice") IsNot DBNull.Value Then
									' Non GST and Bill of Supply invoices keep the stored amount
									' unchanged. GST invoices do the same when
									' SalePriceExcludesTax is set.
									If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
										disc = AppUtilities.FormatAmount(dr("MinSalePrice"))
									Else
										If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
											disc = AppUtilities.FormatAmount(dr("MinSalePrice"))
										Else

											' Element 2 of the product's tax rates is the default
											' rate. For items of type Product in the Apparel or
											' Footwear category, it is replaced by that category's
											' dashboard rate when the price is at or below the
											' category's limit. For example, a limit of 1000 and a
											' minimum price of 800 selects ApparelTaxRate, while
											' 1200 keeps the product rate. An empty limit turns
											' the override off.
											Dim diserel As String = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)

											If itemType = "Product" Then
												If productCategory = "Apparel" Then
													If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
														If Convert.ToDouble(CDec(dr("MinSalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
															diserel = My.Forms.DashboardForm.ApparelTaxRate
														End If
													End If
												ElseIf productCategory = "Footwear" Then
													If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
														If Convert.ToDouble(CDec(dr("MinSalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
															diserel = My.Forms.DashboardForm.FootwearTaxRate
														End If
													End If
												End If
											End If

											If diserel <> "" Then
												' Removes tax from a tax-inclusive price. With rate
												' 12 and price 1120, ad becomes 1.12, and 1120 /
												' 1.12 gives 1000, formatted as 1000.00 before
												' FormatAmount. An empty rate leaves the price as
												' stored.
												Dim ad As Decimal = CDec(diserel) / 100
												ad += 1
												ad = CDec(dr("MinSalePrice")) / ad
												disc = AppUtilities.FormatAmount(Format(ad, "0.00"))
											Else
												disc = AppUtilities.FormatAmount(dr("MinSalePrice"))
											End If
										End If
									End If
								End If
								' Uses the same category-to-column mapping as the serial query.
								' Each case applies the same GST net-of-tax rule as the minimum
								' price above, and also records in NewRate the rate later shown in
								' ItemTaxBox.
								Select Case _priceCategory
									Case 0
										If dr("SalePrice") IsNot DBNull.Value Then
											If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
												SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice"))
											Else
												If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
													SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice"))
													' When prices exclude tax, NewRate is the product's
													' default rate without the apparel or footwear
													' override.
													NewRate = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
												Else
													Dim igstRate As String = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
													If itemType = "Product" Then
														If productCategory = "Apparel" Then
															If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
																If Convert.ToDouble(CDec(dr("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
																	igstRate = My.Forms.DashboardForm.ApparelTaxRate
																End If
															End If
														ElseIf productCategory = "Footwear" Then
															If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
																If Convert.ToDouble(CDec(dr("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
																	igstRate = My.Forms.DashboardForm.FootwearTaxRate
																End If
															End If
														End If
													End If
													' NewRate keeps the rate actually used to net the
													' price, including any category override.
													NewRate = igstRate
													If igstRate <> "" Then
														Dim ad As Decimal = CDec(igstRate) / 100
														ad += 1
														ad = CDec(dr("SalePrice")) / ad
														SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(ad, "0.00"))
													Else
														SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice"))
													End If
												End If
											End If
										End If
									Case 1
										If dr("SalePrice2") IsNot DBNull.Value Then
											If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
												SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice2"))
											Else
												If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
													SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice2"))
													NewRate = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
												Else
													Dim igstRate As String = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
													If itemType = "Product" Then
														If productCategory = "Apparel" Then
															If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
																If Convert.ToDouble(CDec(dr("SalePrice2"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
																	igstRate = My.Forms.DashboardForm.ApparelTaxRate
																End If
															End If
														ElseIf productCategory = "Footwear" Then
															If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
																If Convert.ToDouble(CDec(dr("SalePrice2"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
																	igstRate = My.Forms.DashboardForm.FootwearTaxRate
																End If
															End If
														End If
													End If
													NewRate = igstRate
													If igstRate <> "" Then
														Dim ad As Decimal = CDec(igstRate) / 100
														ad += 1
														ad = CDec(dr("SalePrice2")) / ad
														SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(ad, "0.00"))
													Else
														SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice2"))
													End If
												End If
											End If
										Else
											' When SalePrice2 is null, a GST invoice still gets
											' the product's default rate in NewRate, but
											' SalePriceTextBox is not set here.
											If TypeComboBox.SelectedItem.ToString = "GST" Then
												NewRate = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
											End If
										End If
									Case 2
										If dr("SalePrice3") IsNot DBNull.Value Then
											If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
												SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice3"))
											Else
												If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
													SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice3"))
													NewRate = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
												Else
													Dim igstRate As String = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
													If itemType = "Product" Then
														If productCategory = "Apparel" Then
															If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
																If Convert.ToDouble(CDec(dr("SalePrice3"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
																	igstRate = My.Forms.DashboardForm.ApparelTaxRate
																End If
															End If
														ElseIf productCategory = "Footwear" Then
															If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
																If Convert.ToDouble(CDec(dr("SalePrice3"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
																	igstRate = My.Forms.DashboardForm.FootwearTaxRate
																End If
															End If
														End If
													End If
													NewRate = igstRate
													If igstRate <> "" Then
														Dim ad As Decimal = CDec(igstRate) / 100
														ad += 1
														ad = CDec(dr("SalePrice3")) / ad
														SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(ad, "0.00"))
													Else
														SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice3"))
													End If
												End If
											End If
										Else
											' Same fallback as category 1, for a null SalePrice3.
											If TypeComboBox.SelectedItem.ToString = "GST" Then
												NewRate = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
											End If
										End If
									' Unlisted categories use SalePrice. As in case 0, a null
									' value leaves NewRate empty, so ItemTaxBox later shows
									' Val("") formatted, which is 0.
									Case Else
										If dr("SalePrice") IsNot DBNull.Value Then
											If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
												SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice"))
											Else
												If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
													SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice"))
													NewRate = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
												Else
													Dim igstRate As String = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
													If itemType = "Product" Then
														If productCategory = "Apparel" Then
															If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
																If Convert.ToDouble(CDec(dr("SalePrice"))) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
																	igstRate = My.Forms.DashboardForm.ApparelTaxRate
																End If
															End If
														ElseIf productCategory = "Footwear" Then
															If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
																If Convert.ToDouble(CDec(dr("SalePrice"))) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
																	igstRate = My.Forms.DashboardForm.FootwearTaxRate
																End If
															End If
														End If
													End If
													NewRate = igstRate
													If igstRate <> "" Then
														Dim ad As Decimal = CDec(igstRate) / 100
														ad += 1
														ad = CDec(dr("SalePrice")) / ad
														SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(ad, "0.00"))
													Else
														SalePriceTextBox.Text = AppUtilities.FormatAmount(dr("SalePrice"))
													End If
												End If
											End If
										End If
								End Select
							Else
								' These prices came from the serial or the price list. disc is
								' netted with the same rules, and disc itself is compared against
								' the apparel or footwear limit.
								If disc <> String.Empty Then
									If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
										disc = AppUtilities.FormatAmount(disc)
									Else
										If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
											disc = AppUtilities.FormatAmount(disc)
										Else
											Dim igstRate As String = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
											If itemType = "Product" Then
												If productCategory = "Apparel" Then
													If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
														If Convert.ToDouble(CDec(disc)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
															igstRate = My.Forms.DashboardForm.ApparelTaxRate
														End If
													End If
												ElseIf productCategory = "Footwear" Then
													If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
														If Convert.ToDouble(CDec(disc)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
															igstRate = My.Forms.DashboardForm.FootwearTaxRate
														End If
													End If
												End If
											End If
											If igstRate <> "" Then
												Dim ad As Decimal = CDec(igstRate) / 100
												ad += 1
												ad = CDec(disc) / ad
												disc = AppUtilities.FormatAmount(Format(ad, "0.00"))
											Else
												disc = AppUtilities.FormatAmount(disc)
											End If
										End If
									End If
								End If
								' tax is netted the same way and written to SalePriceTextBox, and
								' NewRate again records the rate used.
								If TypeComboBox.SelectedItem.ToString = "Non GST" OrElse TypeComboBox.SelectedItem.ToString = "Bill of Supply" Then
									SalePriceTextBox.Text = AppUtilities.FormatAmount(tax)
								Else
									If My.Forms.DashboardForm.SalePriceExcludesTax = True Then
										SalePriceTextBox.Text = AppUtilities.FormatAmount(tax)
										NewRate = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
									Else
										Dim igstRate As String = BillingData.GetProductTaxRatesByName(dr("ProductName").ToString)(2)
										If itemType = "Product" Then
											If productCategory = "Apparel" Then
												If My.Forms.DashboardForm.ApparelPriceLimit <> String.Empty Then
													If Convert.ToDouble(CDec(tax)) <= Val(My.Forms.DashboardForm.ApparelPriceLimit) Then
														igstRate = My.Forms.DashboardForm.ApparelTaxRate
													End If
												End If
											ElseIf productCategory = "Footwear" Then
												If My.Forms.DashboardForm.FootwearPriceLimit <> String.Empty Then
													If Convert.ToDouble(CDec(tax)) <= Val(My.Forms.DashboardForm.FootwearPriceLimit) Then
														igstRate = My.Forms.DashboardForm.FootwearTaxRate
													End If
												End If
											End If
										End If
										NewRate = igstRate
										If igstRate <> "" Then
											Dim ad As Decimal = CDec(igstRate) / 100
											ad += 1
											ad = CDec(tax) / ad
											SalePriceTextBox.Text = AppUtilities.FormatAmount(Format(ad, "0.00"))
										Else
											SalePriceTextBox.Text = AppUtilities.FormatAmount(tax)
										End If
									End If
								End If
							End If

							' SaleDiscount is treated as a percentage in the total below; a null
							' value leaves the box blank.
							If dr("SaleDiscount") IsNot DBNull.Value Then
								ProductDiscountBox.Text = AppUtilities.FormatAmount(dr("SaleDiscount"))
							Else
								ProductDiscountBox.Text = ""
							End If
							If dr("Description") IsNot DBNull.Value Then
								ProductDescriptionBox.Text = dr("Description").ToString
							Else
								ProductDescriptionBox.Text = ""
							End If
							' The serial number is shown only when the product's SerialTracking is
							' true; a null or false flag blanks the box.
							If dr("SerialTracking") IsNot DBNull.Value Then
								If CBool(dr("SerialTracking")) Then
									SerialNumberBox.Text = srno
								Else
									SerialNumberBox.Text = ""
								End If
							Else
								SerialNumberBox.Text = ""
							End If
							' A blank quantity defaults to 1, and a zero or negative quantity
							' gives a total of 0.
							If Trim(QtyTextBox.Text) = "" Then QtyTextBox.Text = "1"
							Dim altot As Decimal
							altot = 0
							If Val(QtyTextBox.Text) <= 0 Then
								TotalPriceBox.Text = AppUtilities.FormatAmount(altot)
							Else
								' The total is quantity times price, less the discount percentage.
								' Quantity 2 at 500 with discount 10 gives 1000 - 100 = 900.
								altot = Val(QtyTextBox.Text) * Val(SalePriceTextBox.Text)
								Dim alallo As Decimal
								alallo = 0
								If Val(ProductDiscountBox.Text) > 0 Then
									alallo = Convert.ToDouble(altot) * Val(ProductDiscountBox.Text) / 100
								End If
								altot -= alallo
								TotalPriceBox.Text = AppUtilities.FormatAmount(Decimal.Round(altot, 2))
								TotalPriceBox.Text = AppUtilities.FormatAmount(altot)
							End If
							' Cess is filled only when cess is enabled, the invoice type is GST
							' and CessRate is not null. Otherwise CessBox keeps its current text.
							If My.Forms.DashboardForm.GstCessEnabled = True Then
								If TypeComboBox.SelectedItem.ToString = "GST" Then
									If dr("CessRate") IsNot DBNull.Value Then
										CessBox.Text = Val(dr("CessRate"))
									End If
								End If
							End If

							' ItemTaxBox shows NewRate only on GST invoices, and Val turns an
							' empty NewRate into 0.
							If TypeComboBox.SelectedItem.ToString = "GST" Then
								ItemTaxBox.Text = AppUtilities.FormatAmount(Val(NewRate))
							End If

							UomComboBox.Focus()

							CodeTextBox.Text = ""
							' Removing before adding keeps this step from stacking a second
							' subscription on top of the one reattached above.
							RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
							AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions

							Add = True
						End If
					End Using
				End Using
			End Using

			' A whole-number MRP is shown without decimals. 120.00 gives Val 120 and CInt 120, so
			' 120 is shown. 99.50 gives Val 99.5 but CInt 100, so the text stays 99.50. An empty
			' mrp blanks the box.
			If mrp <> String.Empty Then
				If Val(mrp) = CInt(mrp) Then
					MrpTextBox.Text = CInt(mrp)
				Else
					MrpTextBox.Text = mrp
				End If
			Else
				MrpTextBox.Text = mrp
			End If

			' Stores the minimum price after any net-of-tax adjustment, or empty when none was
			' found.
			_lastMinSalePrice = disc
			' Reattaches the suggestion handler even when no product row was read; otherwise the
			' removal at the start would leave it detached.
			RemoveHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions
			AddHandler ItemTextBox.TextChanged, AddressOf FilterProductSuggestions

			' With AutoAddItem on, the item is added through AddButton and the method exits, so
			' ShowProductDetails is skipped. This happens even when Add is False.
			If My.Forms.DashboardForm.AutoAddItem = True Then
				_lastMrp = String.Empty
				_lastMrp = mrp
				AddButton.PerformClick()
				Exit Sub
			End If

			If Add = True Then
				' ShowProductDetails runs with the shared _connection opened just before the call
				' and closed just after it.
				_connection.Open()
				ShowProductDetails(prods, "PRODUCTMASTR", prods, mrp, disc, Trim(UomComboBox.Text), "1")
				_connection.Close()
			End If

		End If
	End Sub

End Class
