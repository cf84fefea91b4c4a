''' <summary>
''' Drives the inventory forms of the running program end to end: each test seeds rows straight into
''' the database through Scalar, opens a form through a main-window menu item or Show, fills its
''' controls, clicks its buttons, and then checks the saved rows, the stock balances or the texts
''' the form shows. The tests share the ProgramFixture of the "Program" collection, so xUnit runs
''' them one at a time against one database and one main window. A test that changes a setting of
''' that window, such as SelectedId, ApprovalCode or UserRights, keeps it or restores it where later
''' tests depend on it. Names come from NewName so that lookups by name don't match rows from
''' earlier runs. Most tests work inside a Dialogs scope created with the answer "Yes", print its
''' Shown texts when an assertion fails, and close their forms with Shut in Finally.
''' </summary>
<Collection("Program")>
Public Class InventoryTests
    ''' <summary>
    ''' The shared fixture that holds the running program; its Dashboard is the main window that
    ''' every menu click and SelectedId setting goes through.
    ''' </summary>
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    ''' <summary>A product of the given name with its own group and brand and an opening stock, as the product form saves one.</summary>
    Private Shared Function AddProduct(name As String, Optional stock As Decimal = 10) As String
        ' The group and brand are inserted first because the product row below takes the newest Id
        ' of each table as its GroupName and Brand; since the collection's tests run one at a
        ' time, MAX(Id) is the pair just added.
        AddGroupAndBrand(name)
        ' The fixed values give later checks known numbers: purchase price 80, sale price 100,
        ' CGST 9 plus SGST 9 equals IGST 18, and OpStockValue equals stock × 80, so the default
        ' stock of 10 is valued at 800. @p0 takes the name and @p1 the stock, in the order the
        ' values follow the SQL.
        Scalar("INSERT INTO ProductMaster (Type, ProductName, PrintName, GroupName, Brand, UoM, PurchasePrice, SalePrice, CGSTRate, SGSTRate, IgstRate, OpeningStock, OpStockValue, ProductType) " &
               "VALUES ('Product', @p0, @p0, (SELECT MAX(Id) FROM GroupMaster), (SELECT MAX(Id) FROM BrandMaster), 'Nos', 80, 100, '9', '9', '18', @p1, @p1 * 80, 'General')", name, stock)
        ' The Id is read back by name, which is unique because callers pass NewName values. It is
        ' returned as a string, the type that SelectedId and GetItemStockBalance take in the tests
        ' below.
        Dim id = Scalar("SELECT Id FROM ProductMaster WHERE ProductName = @p0", name).ToString()
        ' This OPENING STOCK row credits the stock quantity, dated today. The stock balance checks
        ' start from it: with a stock of 10, a debit of 3 later leaves a balance of 7.
        Scalar("INSERT INTO ItemRegister (Type, TranDate, ItemId, Description, CrQty) VALUES ('OPENING STOCK', @p1, @p0, 'Opening Stock', @p2)", id, Now.Date, stock)
        Return id
    End Function

    ''' <summary>Runs a form's own event handler, as the control the layout wires to it does.</summary>
    Private Shared Sub Raise(target As Object, handler As String, Optional e As EventArgs = Nothing)
        ' The handler is looked up by name among the form's non-public instance methods and is
        ' called with the form itself as sender, and with EventArgs.Empty when no arguments are
        ' passed. If the name is misspelt, GetMethod returns Nothing and the call fails; an
        ' exception thrown inside the handler arrives wrapped in a TargetInvocationException.
        target.GetType().GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {target, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>A group and a brand of the given name, as a product needs them.</summary>
    Private Shared Sub AddGroupAndBrand(name As String)
        ' The group and the brand share one name, so a test can type that one name into both
        ' boxes. The group's rates of 9, 9 and 18 match the rates AddProduct writes on the
        ' product.
        Scalar("INSERT INTO GroupMaster (GroupName, CGSTRate, SGSTRate, IGSTRate, Deleted) VALUES (@p0, '9', '9', '18', 0)", name)
        Scalar("INSERT INTO BrandMaster (BrandName, Deleted) VALUES (@p0, 0)", name)
    End Sub

    ''' <summary>
    ''' Each factory returns a list form whose list loads in the background; as lambdas, they create
    ''' or fetch their form only when the helper calls them. The import form starts a load only once
    ''' a sheet is previewed, so its factory shows it over the main window, points it at a one-item
    ''' sheet and clicks Preview before returning it.
    ''' </summary>
    <Fact>
    Public Sub ItemListsClosedWhileTheyLoadCloseWhenTheLoadEnds()
        AssertClosesWhenTheLoadEnds(Function() My.Forms.BomSearchForm, Function() My.Forms.ItemSearchForm, Function() My.Forms.LocationMasterForm,
                                    Function()
                                        Dim import = My.Forms.ImportProductForm
                                        import.Show(program.Dashboard)
                                        ' The sheet has a single data row: type Product, followed
                                        ' by a fresh name.
                                        import.FilePathBox.Text = ItemSheet({"Product", NewName("Imp")})
                                        import.PreviewButton.PerformClick()
                                        Return import
                                    End Function)
    End Sub

    ''' <summary>
    ''' Fills in the product form as a user would, then checks the three tables that one save must
    ''' write: the product row, its OPENING STOCK credit of 10 in ItemRegister, and the barcode in
    ''' BarcodeAutoSaved.
    ''' </summary>
    <Fact>
    Public Sub AddProductSavesTheProductItsOpeningStockAndBarcode()
        Dim name = "Prod" & Guid.NewGuid().ToString("N").Substring(0, 8)
        AddGroupAndBrand(name)
        ' If the product row is missing after the save, the texts collected in dlg.Shown become
        ' the failure message, so any refusal the form showed is visible.
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.MenuItem16, Function() My.Forms.ProductEntryForm)
            Try
                Assert.True(f.Visible)
                f.GroupComboBox.Text = name
                f.BrandComboBox.Text = name
                f.ProductNameBox.Text = name
                f.PrintNameBox.Text = name
                f.Cmbuom.Text = "Nos"
                f.PurchasePriceBox.Text = "80"
                f.SalePriceBox.Text = "100"
                f.CgstRateBox.Text = "9"
                f.OpeningStockBox.Text = "10"
                f.TxtOpStockVal.Text = "800"
                ' The barcode is typed in upper case, and the check after saving expects exactly
                ' that text back from BarcodeAutoSaved.
                f.TxtBarcode.Text = name.ToUpper()
                f.SaveButton.PerformClick()
                Dim id = Scalar("SELECT Id FROM ProductMaster WHERE ProductName = @p0", name)
                Assert.True(id IsNot Nothing, String.Join(" | ", dlg.Shown))
                ' The credited quantity must equal the 10 typed into OpeningStockBox; the 800
                ' typed as its value is 10 × the purchase price of 80.
                Assert.Equal(10D, CDec(Scalar("SELECT CrQty FROM ItemRegister WHERE Type = 'OPENING STOCK' AND ItemId = @p0", id)))
                Assert.Equal(name.ToUpper(), Scalar("SELECT BarcodeId FROM BarcodeAutoSaved WHERE ProductId = @p0", id).ToString())
            Finally
                ' Shut runs in Finally so the form is closed even when an assertion above throws.
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>Opens a form through the main window's menu item and checks that it is shown. The pointer moves
    ''' off the form first: one that earlier tests left over a grid row shows and hides the item search's info
    ''' panel under it without end.</summary>
    Private Shared Function Open(Of T As Form)(item As ToolStripItem, form As Func(Of T)) As T
        Cursor.Position = New Drawing.Point(0, 0)
        item.PerformClick()
        ' Pumping the message queue lets the events queued by the click run before the form is
        ' checked.
        Dialogs.Pump(100)
        ' The factory is called only after the click, so the check reads the My.Forms instance
        ' that the menu item has shown.
        Dim f = form()
        ' On failure, the message lists the names of all open forms, which shows what the click
        ' opened instead.
        Assert.True(f.Visible, "open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(o) o.Name)))
        Return f
    End Function

    ''' <summary>
    ''' Adds the first 8 hex digits of a new GUID after a space, for example "Loc 3f2a9c1b". Each
    ''' call therefore gives a name that is unlikely to match rows left in the shared database by
    ''' other tests or runs.
    ''' </summary>
    Private Shared Function NewName(prefix As String) As String
        Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>
    ''' Opens an existing product for editing and types a location that isn't saved yet. After
    ''' SaveNewLocation runs with the answer No, the location box must be empty while the brand,
    ''' filled in from the product, stays.
    ''' </summary>
    <Fact>
    Public Sub DecliningANewLocationClearsTheLocationAndKeepsTheBrand()
        Dim name = NewName("Loc")
        ' Setting SelectedId before the menu click makes the product form open this product; the
        ' brand check below depends on that.
        program.Dashboard.SelectedId = AddProduct(name)
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.MenuItem16, Function() My.Forms.ProductEntryForm)
            Try
                Dim brand = f.BrandComboBox.Text
                Assert.Equal(name, brand, ignoreCase:=True)
                f.CmbLocation.Text = NewName("Rack")
                ' The answer is switched to No around this one handler call only, and back to Yes
                ' before the checks, so later prompts in the scope still get Yes.
                dlg.Answer = "No"
                Raise(f, "SaveNewLocation")
                dlg.Answer = "Yes"
                Assert.Equal("", f.CmbLocation.Text)
                Assert.Equal(brand, f.BrandComboBox.Text)
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Saves a service with only a group, names, a sale price and a CGST rate; the row must land in
    ''' ProductMaster with Type 'Service'.
    ''' </summary>
    <Fact>
    Public Sub AddServiceSavesAServiceRowInTheProductMaster()
        Dim name = NewName("Svc")
        AddGroupAndBrand(name)
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.MenuItem17, Function() My.Forms.ServiceMasterForm)
            Try
                f.GroupComboBox.Text = name
                f.ServiceNameTextBox.Text = name
                f.PrintNameTextBox.Text = name
                f.SalePriceTextBox.Text = "250"
                f.CgstRateTextBox.Text = "9"
                f.SaveButton.PerformClick()
                Assert.Equal("Service", Scalar("SELECT Type FROM ProductMaster WHERE ProductName = @p0", name))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Seeds a service with a sale price of 250, opens it for editing, switches UserRights to
    ''' view-only and tries to save 300. The price must stay at 250, and one shown text must contain
    ''' UserRights.AccessDeniedMessage.
    ''' </summary>
    <Fact>
    Public Sub ServiceIsNotUpdatedByAUserWithoutTheUpdateRight()
        Dim name = NewName("Svc")
        AddGroupAndBrand(name)
        ' Unlike AddProduct, this service row is written without a brand, a stock value or an
        ' ItemRegister row.
        Scalar("INSERT INTO ProductMaster (Type, ProductName, PrintName, GroupName, UoM, SalePrice, CGSTRate, SGSTRate, IgstRate, Deleted) VALUES ('Service', @p0, @p0, (SELECT MAX(Id) FROM GroupMaster), 'NOS', 250, '9', '9', '18', 0)", name)
        Dim id = Scalar("SELECT Id FROM ProductMaster WHERE ProductName = @p0", name)
        program.Dashboard.SelectedId = id.ToString()
        ' The current rights flags are kept here and put back in Finally, because UserRights is
        ' shared with every later test in the process.
        Dim admin = UserRights.IsRestrictedMode, viewOnly = UserRights.IsViewOnlyMode
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.MenuItem17, Function() My.Forms.ServiceMasterForm)
            Try
                ' A user with read access only: confirmations are off, as the fixture sets them.
                UserRights.IsRestrictedMode = False
                UserRights.IsViewOnlyMode = True
                f.SalePriceTextBox.Text = "300"
                f.SaveButton.PerformClick()
                Assert.Equal(250D, CDec(Scalar("SELECT SalePrice FROM ProductMaster WHERE Id = @p0", id)))
                Assert.Contains(dlg.Shown, Function(m) m.Contains(UserRights.AccessDeniedMessage))
            Finally
                UserRights.IsRestrictedMode = admin
                UserRights.IsViewOnlyMode = viewOnly
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Seeds SalePrice2 at 240 and SalePrice3 at 230, changes only the first price to 300 through
    ''' the form, and checks that the save left the other two unchanged.
    ''' </summary>
    <Fact>
    Public Sub UpdatingAServiceKeepsItsSecondAndThirdSalePrices()
        Dim name = NewName("Svc")
        AddGroupAndBrand(name)
        Scalar("INSERT INTO ProductMaster (Type, ProductName, PrintName, GroupName, UoM, SalePrice, SalePrice2, SalePrice3, CGSTRate, SGSTRate, IgstRate, Deleted) VALUES ('Service', @p0, @p0, (SELECT MAX(Id) FROM GroupMaster), 'NOS', 250, 240, 230, '9', '9', '18', 0)", name)
        Dim id = Scalar("SELECT Id FROM ProductMaster WHERE ProductName = @p0", name)
        program.Dashboard.SelectedId = id.ToString()
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.MenuItem17, Function() My.Forms.ServiceMasterForm)
            Try
                f.SalePriceTextBox.Text = "300"
                f.SaveButton.PerformClick()
                Assert.Equal(300D, CDec(Scalar("SELECT SalePrice FROM ProductMaster WHERE Id = @p0", id)))
                ' The "0.##" format drops trailing zeros, so stored values of 240.00 and 230.00
                ' compare as "240|230".
                Assert.Equal("240|230", String.Format("{0:0.##}|{1:0.##}", Scalar("SELECT SalePrice2 FROM ProductMaster WHERE Id = @p0", id), Scalar("SELECT SalePrice3 FROM ProductMaster WHERE Id = @p0", id)))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Opens a seeded service and then a product from their menu items, saves a price change, then
    ''' fills the same form with a new name and saves again. The first save must be reported as an
    ''' update and change only the opened row; the second must add exactly one new row instead of
    ''' overwriting the first.
    ''' </summary>
    <Fact>
    Public Sub ServiceAndProductOpenedForEditingFromTheMenuAreReportedUpdatedAndTheNextEntryIsAddedAsNew()
        Dim name = NewName("Svc")
        AddGroupAndBrand(name)
        Scalar("INSERT INTO ProductMaster (Type, ProductName, PrintName, GroupName, UoM, SalePrice, CGSTRate, SGSTRate, IgstRate, Deleted) VALUES ('Service', @p0, @p0, (SELECT MAX(Id) FROM GroupMaster), 'NOS', 250, '9', '9', '18', 0)", name)
        Dim id = Scalar("SELECT Id FROM ProductMaster WHERE ProductName = @p0", name)
        Dim product = NewName("Prod")
        Dim productId = AddProduct(product)
        Using dlg As New Dialogs("Yes")
            program.Dashboard.SelectedId = id.ToString()
            Dim f = Open(program.Dashboard.MenuItem17, Function() My.Forms.ServiceMasterForm)
            Try
                f.SalePriceTextBox.Text = "300"
                f.SaveButton.PerformClick()
                f.GroupComboBox.Text = name
                f.ServiceNameTextBox.Text = name & " New"
                f.PrintNameTextBox.Text = name & " New"
                f.SalePriceTextBox.Text = "200"
                f.CgstRateTextBox.Text = "9"
                f.SaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(m) m.ToLower().Contains(("Service '" & name & "' Updated Successfully").ToLower()))
                ' The opened service must keep its own name and the 300 from the first save; the
                ' second save's new name and its 200 must not reach it.
                Assert.Equal(name & "|300", String.Format("{0}|{1:0.##}", Scalar("SELECT ProductName FROM ProductMaster WHERE Id = @p0", id), Scalar("SELECT SalePrice FROM ProductMaster WHERE Id = @p0", id)), ignoreCase:=True)
                ' A count of exactly one row under the new name shows that the second save
                ' inserted once and did not edit the opened row.
                Assert.Equal("1", Scalar("SELECT count(*) FROM ProductMaster WHERE ProductName = @p0", name & " New").ToString())
            Finally
                Shut(f)
            End Try
            ' The same Dialogs scope stays open for the product half, so dlg.Shown gathers the
            ' messages of both forms. As with the service, SelectedId is set before the click so
            ' the form opens the product for editing.
            program.Dashboard.SelectedId = productId
            Dim p = Open(program.Dashboard.MenuItem16, Function() My.Forms.ProductEntryForm)
            Try
                p.SalePriceBox.Text = "120"
                p.SaveButton.PerformClick()
                p.GroupComboBox.Text = product
                p.BrandComboBox.Text = product
                p.ProductNameBox.Text = product & " New"
                p.PrintNameBox.Text = product & " New"
                p.Cmbuom.Text = "Nos"
                p.PurchasePriceBox.Text = "80"
                p.SalePriceBox.Text = "100"
                p.CgstRateBox.Text = "9"
                p.SaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(m) m.ToLower().Contains(("Product '" & product & "' Updated Successfully").ToLower()))
                ' As with the service, the 120 from the edit stays on the opened product, while
                ' the 100 goes to the new entry.
                Assert.Equal(product & "|120", String.Format("{0}|{1:0.##}", Scalar("SELECT ProductName FROM ProductMaster WHERE Id = @p0", productId), Scalar("SELECT SalePrice FROM ProductMaster WHERE Id = @p0", productId)), ignoreCase:=True)
                Assert.Equal("1", Scalar("SELECT count(*) FROM ProductMaster WHERE ProductName = @p0", product & " New").ToString())
            Finally
                Shut(p)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Adds a brand, saves the same name again and expects the duplicate message, then renames the
    ''' brand through BrandEditForm to its name plus "x".
    ''' </summary>
    <Fact>
    Public Sub BrandMasterAddsAndRenamesABrandAndRefusesADuplicate()
        Dim name = NewName("Brand")
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.BrandMasterMenuItem, Function() My.Forms.BrandMasterForm)
            Try
                f.BrandNameBox.Text = name
                f.SaveButton.PerformClick()
                Dim id = Scalar("SELECT Id FROM BrandMaster WHERE BrandName = @p0", name)
                Assert.NotNull(id)
                f.BrandNameBox.Text = name
                f.SaveButton.PerformClick()
                Assert.Contains(dlg.Shown, Function(t) t.Contains("Brand name already exist"))
                ' The brand is chosen by setting the form's selected id directly instead of
                ' clicking a grid row; the edit menu item then opens BrandEditForm for that id.
                f._selectedBrandId = id.ToString()
                f.EditBrandItem.PerformClick()
                My.Forms.BrandEditForm.BrandNameBox.Text = name & "x"
                My.Forms.BrandEditForm.SaveButton.PerformClick()
                Assert.Equal(name & "x", Scalar("SELECT BrandName FROM BrandMaster WHERE Id = @p0", id).ToString(), ignoreCase:=True)
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Saves a group with CGST 6 and expects IGST 12, then edits CGST to 9 and expects 18. Both the
    ''' save and the edit must store IGST as twice the CGST rate: 6 × 2 = 12 and 9 × 2 = 18.
    ''' </summary>
    <Fact>
    Public Sub GroupMasterAddsAGroupWithItsRatesAndEditsIt()
        Dim name = NewName("Group")
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.GroupMasterMenuItem, Function() My.Forms.GroupMasterForm)
            Try
                f._txtgroupname.Text = name
                f._txtcgstrate.Text = "6"
                f._btnsave.PerformClick()
                Dim id = Scalar("SELECT Id FROM GroupMaster WHERE GroupName = @p0", name)
                Assert.Equal("12", Scalar("SELECT IGSTRate FROM GroupMaster WHERE Id = @p0", id).ToString())
                ' As in the brand test, the group is chosen through SelectedGroupId rather than a
                ' grid click before the modify item opens GroupEditForm.
                f.SelectedGroupId = id.ToString()
                f.ModifyParticularToolStripMenuItem.PerformClick()
                My.Forms.GroupEditForm.CgstRateTextBox.Text = "9"
                My.Forms.GroupEditForm.SaveButton.PerformClick()
                Assert.Equal("18", Scalar("SELECT IGSTRate FROM GroupMaster WHERE Id = @p0", id).ToString())
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Opens the group list and closes it at once, while its list is still loading. The form must
    ''' end up disposed without adding anything to ProgramFixture.Errors.
    ''' </summary>
    <Fact>
    Public Sub GroupMasterClosedWhileItsListLoadsClosesWhenTheLoadEnds()
        ' Errors is counted before the test so that only errors raised from here on fail it; the
        ' failure message lists exactly those by skipping the earlier ones.
        Dim errors = ProgramFixture.Errors.Count
        program.Dashboard.GroupMasterMenuItem.PerformClick()
        Dim f = My.Forms.GroupMasterForm
        Assert.True(f.Visible, "open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(o) o.Name)))
        f.Close()
        ' The wait ends as soon as the form is disposed or a new error appears, so either outcome
        ' stops it.
        WaitFor(Function() f.IsDisposed OrElse ProgramFixture.Errors.Count > errors)
        Assert.True(ProgramFixture.Errors.Count = errors, String.Join(" | ", ProgramFixture.Errors.Skip(errors)))
    End Sub

    ''' <summary>
    ''' With no group or brand chosen, the edit menu items must neither raise an error nor leave a
    ''' visible edit form.
    ''' </summary>
    <Fact>
    Public Sub GroupAndBrandEditOpenedWithNothingChosenCloseAtOnce()
        Dim errors = ProgramFixture.Errors.Count
        Using New Dialogs("Yes")
            Dim f = Open(program.Dashboard.GroupMasterMenuItem, Function() My.Forms.GroupMasterForm)
            Try
                f.ModifyParticularToolStripMenuItem.PerformClick()
                ' Pumping after the click gives an edit form the chance to show before the check
                ' that none is visible.
                Dialogs.Pump(100)
                Assert.True(ProgramFixture.Errors.Count = errors, String.Join(" | ", ProgramFixture.Errors.Skip(errors)))
                Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(o) TypeOf o Is GroupEditForm AndAlso o.Visible)
            Finally
                Shut(f)
            End Try
            Dim brands = Open(program.Dashboard.BrandMasterMenuItem, Function() My.Forms.BrandMasterForm)
            Try
                brands.EditBrandItem.PerformClick()
                Dialogs.Pump(100)
                Assert.True(ProgramFixture.Errors.Count = errors, String.Join(" | ", ProgramFixture.Errors.Skip(errors)))
                Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(o) TypeOf o Is BrandEditForm AndAlso o.Visible)
            Finally
                Shut(brands)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Each of the three master lists is checked by KeptOpenShowsItsList, which is given the form,
    ''' its reload method, an input box, its loading image and its background worker; an empty
    ''' string means that list passed. All faults are gathered before the single assertion, so one
    ''' failing form doesn't hide the results of the others.
    ''' </summary>
    <Fact>
    Public Sub MasterListsKeptOpenWhenTheirDelayedCloseIsDeclinedShowTheirList()
        Dim faults As New List(Of String)
        Dim group = Open(program.Dashboard.GroupMasterMenuItem, Function() My.Forms.GroupMasterForm)
        faults.Add(KeptOpenShowsItsList(group, AddressOf group.RefreshGroupList, group._txtgroupname, group.ImageLoading, group.BackgroundLoadGrid))
        Dim brand = Open(program.Dashboard.BrandMasterMenuItem, Function() My.Forms.BrandMasterForm)
        faults.Add(KeptOpenShowsItsList(brand, AddressOf brand.LoadMainGrid, brand.BrandNameBox, brand.LoadingImage, brand.LoadGridWorker))
        Dim unit = Open(program.Dashboard.MenuItem11, Function() My.Forms.UnitMasterForm)
        faults.Add(KeptOpenShowsItsList(unit, AddressOf unit.ReloadUnits, unit.UnitNameTextBox, unit.LoadingImage, unit.LoadGridWorker))
        Assert.True(faults.All(Function(x) x = ""), String.Join(vbLf, faults))
    End Sub

    ''' <summary>
    ''' Adds a unit, then renames it through EditUnitForm after setting the form's Unitid to the new
    ''' row's Id.
    ''' </summary>
    <Fact>
    Public Sub UnitMasterAddsAndRenamesAUnit()
        Dim name = NewName("Unit")
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.MenuItem11, Function() My.Forms.UnitMasterForm)
            Try
                f.UnitNameTextBox.Text = name
                f.SaveButton.PerformClick()
                Dim id = Scalar("SELECT Id FROM UnitMaster WHERE UnitName = @p0", name)
                Assert.NotNull(id)
                f.Unitid = id.ToString()
                f.EditUnitMenuItem.PerformClick()
                My.Forms.EditUnitForm.UnitNameBox.Text = name & "x"
                My.Forms.EditUnitForm.SaveButton.PerformClick()
                Assert.Equal(name & "x", Scalar("SELECT UnitName FROM UnitMaster WHERE Id = @p0", id).ToString(), ignoreCase:=True)
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Adds a location and renames it through EditLocationForm, choosing the location by setting
    ''' _selectedLocationId to the new row's Id.
    ''' </summary>
    <Fact>
    Public Sub LocationMasterAddsAndRenamesALocation()
        Dim name = NewName("Rack")
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.MenuItem35, Function() My.Forms.LocationMasterForm)
            Try
                f.LocationNameBox.Text = name
                f.SaveButton.PerformClick()
                Dim id = Scalar("SELECT Id FROM LocationMaster WHERE LocationName = @p0", name)
                Assert.True(id IsNot Nothing, String.Join(" | ", dlg.Shown))
                f._selectedLocationId = id.ToString()
                f.EditMenuItem.PerformClick()
                My.Forms.EditLocationForm.LocationNameTextBox.Text = name & "x"
                My.Forms.EditLocationForm.SaveButton.PerformClick()
                Assert.Equal(name & "x", Scalar("SELECT LocationName FROM LocationMaster WHERE Id = @p0", id).ToString(), ignoreCase:=True)
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Runs the same add-then-delete twice, first with no approval code and then with "4321". The
    ''' delete must succeed both times, and the passcode prompt must appear only when a code is set:
    ''' 0 times for "" and once for "4321".
    ''' </summary>
    <Fact>
    Public Sub LocationDeleteAsksForThePasscodeOnlyWhenOneIsSet()
        ' The main window's approval code is kept here and restored before each round, after each
        ' round, and once more after the loop; the last restore also covers a round that fails
        ' before it reaches its inner Try.
        Dim approval = program.Dashboard.ApprovalCode
        Try
            For Each code In {"", "4321"}
                ' Each round starts from the kept code, so saving the location runs under the
                ' program's own setting, and the code under test is set only just before the
                ' delete.
                program.Dashboard.ApprovalCode = approval
                Dim name = NewName("Shelf")
                Dim asked As HashSet(Of Form)
                Using dlg As New Dialogs("Yes")
                    Dim f = Open(program.Dashboard.MenuItem35, Function() My.Forms.LocationMasterForm)
                    Try
                        f.LocationNameBox.Text = name
                        f.SaveButton.PerformClick()
                        Dim id = Scalar("SELECT Id FROM LocationMaster WHERE LocationName = @p0", name)
                        Assert.True(id IsNot Nothing, String.Join(" | ", dlg.Shown))
                        Dim row As DataGridViewRow = Nothing
                        ' Waits until the grid's background load shows the new row, matching the
                        ' Id against the third column, and keeps that row for the delete below.
                        WaitFor(Function()
                                    row = f.LocationGrid.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) Convert.ToString(r.Cells(2).Value) = id.ToString())
                                    Return row IsNot Nothing
                                End Function)
                        ' The passcode answers are set up only after the code is set. The HashSet
                        ' that AnswerPasscodes returns is read after the delete, when its Count
                        ' must be 0 without a code and 1 with one.
                        program.Dashboard.ApprovalCode = code
                        asked = AnswerPasscodes(dlg, code)
                        ' Making a cell of the found row current is what points the delete menu
                        ' item at this location.
                        f.LocationGrid.CurrentCell = row.Cells(1)
                        f.DeleteMenuItem.PerformClick()
                        Assert.True(CBool(Scalar("SELECT Deleted FROM LocationMaster WHERE Id = @p0", id)), String.Join(" | ", dlg.Shown))
                        Assert.Equal(If(code = "", 0, 1), asked.Count)
                    Finally
                        program.Dashboard.ApprovalCode = approval
                        Shut(f)
                    End Try
                End Using
            Next
        Finally
            program.Dashboard.ApprovalCode = approval
        End Try
    End Sub

    ''' <summary>
    ''' Takes one item through the item list: searches for its unique name, ticks its row and
    ''' disables it (Status becomes false), opens it with Enter and changes the sale price to 120,
    ''' then deletes it (Deleted becomes true). After each action, the grid must show the single row
    ''' again before the next step.
    ''' </summary>
    <Fact>
    Public Sub ManageItemsFindsDisablesEditsAndDeletesAnItem()
        Dim name = NewName("Item")
        Dim id = AddProduct(name)
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.MenuItem18, Function() My.Forms.ItemSearchForm)
            Try
                f.KeywordTextBox.Text = name
                ' The search runs only after the form's first load has finished, so the grid that
                ' WaitFor checks shows the search result.
                WaitFor(Function() Not f.LoadItemsWorker.IsBusy)
                f.SearchButton.PerformClick()
                WaitFor(Function() f.ItemGrid.Visible AndAlso f.ItemGrid.Rows.Count = 1)
                ' The tick in column 0 is set in code, and the disable handler is then raised
                ' directly with a click event that carries no link.
                f.ItemGrid.Rows(0).Cells(0).Value = True
                Raise(f, "DisableLink_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                Assert.False(CBool(Scalar("SELECT Status FROM ProductMaster WHERE Id = @p0", id)), String.Join(" | ", dlg.Shown))
                WaitFor(Function() f.ItemGrid.Visible AndAlso f.ItemGrid.Rows.Count = 1)
                f.ItemGrid.CurrentCell = f.ItemGrid.Rows(0).Cells(4)
                ' Enter in the grid opens the current row in the product form, which must then
                ' show the item's name.
                Raise(f, "ItemGrid_KeyDown", New KeyEventArgs(Keys.Enter))
                Dim edit = My.Forms.ProductEntryForm
                Assert.Equal(name, edit.ProductNameBox.Text, ignoreCase:=True)
                edit.SalePriceBox.Text = "120"
                edit.SaveButton.PerformClick()
                ' Saving an edit opened from the list hides the product form; the list then
                ' reloads its single row, which the wait below checks for.
                Assert.False(edit.Visible)
                Assert.Equal(120D, CDec(Scalar("SELECT SalePrice FROM ProductMaster WHERE Id = @p0", id)))
                WaitFor(Function() f.ItemGrid.Visible AndAlso f.ItemGrid.Rows.Count = 1)
                f.ItemGrid.CurrentCell = f.ItemGrid.Rows(0).Cells(4)
                f.DeleteMenuItem.PerformClick()
                Assert.True(CBool(Scalar("SELECT Deleted FROM ProductMaster WHERE Id = @p0", id)), String.Join(" | ", dlg.Shown))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Debits 3 and credits 5 against an opening stock of 10: 10 − 3 = 7 after the first save and 7
    ''' + 5 = 12 after the second, with one StockAdjustments row for each.
    ''' </summary>
    <Fact>
    Public Sub StockAdjustmentTakesStockOffAndCreditsItBack()
        Dim name = NewName("Adj")
        Dim id = AddProduct(name)
        Using dlg As New Dialogs("Yes")
            ' The form is shown directly over the main window rather than through a menu item.
            Dim f = My.Forms.StockAdjustmentForm
            f.Show(program.Dashboard)
            Try
                f.DebitRadioButton.Checked = True
                f.ItemNameTextBox.Text = name
                f.QuantityTextBox.Text = "3"
                f.AmountTextBox.Text = "240"
                ' The first entry is saved with SaveNewButton and the second with SaveButton, so
                ' both save buttons are exercised on the same open form.
                f.SaveNewButton.PerformClick()
                Assert.Equal(7D, BillingData.GetItemStockBalance(id))
                f.CreditRadioButton.Checked = True
                f.ItemNameTextBox.Text = name
                f.QuantityTextBox.Text = "5"
                f.AmountTextBox.Text = "400"
                f.SaveButton.PerformClick()
                Assert.Equal(12D, BillingData.GetItemStockBalance(id))
                Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM StockAdjustments WHERE ProductId = @p0", id)))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Seeds a DEBIT adjustment of 2 at 160, finds it by the item's name and deletes it. The
    ''' summary label must read the debit quantity of 2, and one shown text must name the item's
    ''' stock adjustment.
    ''' </summary>
    <Fact>
    Public Sub StockAdjustmentSearchFindsAndDeletesAnAdjustment()
        Dim name = NewName("Adjs")
        Dim id = AddProduct(name)
        ' This row is given StockTrackerId '0', unlike the row without a tracker in the next test.
        Scalar("INSERT INTO StockAdjustments (TranDate, AdjustType, AdjustReason, ProductId, Qty, Amount, StockTrackerId, Deleted) VALUES (@p1, 'DEBIT', 'Damaged', @p0, 2, 160, '0', 0)", id, Now.Date)
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.StockAdjustmentSearchForm
            f.Show(program.Dashboard)
            Try
                WaitFor(Function() Not f.LoadGridWorker.IsBusy)
                f.SearchBox.Text = name
                f.SearchButton.PerformClick()
                WaitFor(Function() f.AdjustmentsGrid.Visible AndAlso f.AdjustmentsGrid.Rows.Count = 1)
                Assert.Equal("Debit Qty. : 2", f.DebitQtyLabel.Text)
                f.AdjustmentsGrid.CurrentCell = f.AdjustmentsGrid.Rows(0).Cells(4)
                f.DeleteItem.PerformClick()
                Assert.True(CBool(Scalar("SELECT Deleted FROM StockAdjustments WHERE ProductId = @p0", id)), String.Join(" | ", dlg.Shown))
                Assert.Contains(dlg.Shown, Function(t) t.Contains("stock adjustment of '" & name & "'"))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Seeds two DEBIT adjustments for one item, one without a StockTrackerId (1 unit at 80) and
    ''' one with it (2 units at 160), and deletes both rows. Only the 160 row may end up deleted and
    ''' the other must stay, so refusing the row without a tracker must not block deleting the
    ''' other.
    ''' </summary>
    <Fact>
    Public Sub StockAdjustmentSearchStillDeletesAfterRefusingAnAdjustmentWithoutTracker()
        Dim name = NewName("Adjt")
        Dim id = AddProduct(name)
        Scalar("INSERT INTO StockAdjustments (TranDate, AdjustType, AdjustReason, ProductId, Qty, Amount, Deleted) VALUES (@p1, 'DEBIT', 'Damaged', @p0, 1, 80, 0)", id, Now.Date)
        Scalar("INSERT INTO StockAdjustments (TranDate, AdjustType, AdjustReason, ProductId, Qty, Amount, StockTrackerId, Deleted) VALUES (@p1, 'DEBIT', 'Damaged', @p0, 2, 160, '0', 0)", id, Now.Date)
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.StockAdjustmentSearchForm
            f.Show(program.Dashboard)
            Try
                WaitFor(Function() Not f.LoadGridWorker.IsBusy)
                f.SearchBox.Text = name
                f.SearchButton.PerformClick()
                WaitFor(Function() f.AdjustmentsGrid.Visible AndAlso f.AdjustmentsGrid.Rows.Count = 2)
                ' Rows(1) is deleted before Rows(0); the checks go by Amount and count, not by
                ' position, so they hold whichever order the grid lists the two rows in.
                f.AdjustmentsGrid.CurrentCell = f.AdjustmentsGrid.Rows(1).Cells(4)
                f.DeleteItem.PerformClick()
                f.AdjustmentsGrid.CurrentCell = f.AdjustmentsGrid.Rows(0).Cells(4)
                f.DeleteItem.PerformClick()
                Assert.Equal(160D, CDec(Scalar("SELECT Amount FROM StockAdjustments WHERE ProductId = @p0 AND Deleted = 1", id)))
                Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM StockAdjustments WHERE ProductId = @p0 AND Deleted = 0", id)))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Counts 4 units of an item holding 10. The added row shows a change of 4 − 10 = −6, and
    ''' processing writes a DEBIT adjustment that brings the balance to 4.
    ''' </summary>
    <Fact>
    Public Sub PhysicalStockReconciliationSetsTheStockToTheCount()
        Dim name = NewName("Count")
        Dim id = AddProduct(name)
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.PhysicalStockReconcileForm
            f.Show(program.Dashboard)
            Try
                f.ItemNameTextBox.Text = name
                ' The first suggestion is taken, and Enter on the list then fills in the available
                ' stock with the item's 10.
                f.ItemSuggestionsListBox.SelectedIndex = 0
                Raise(f, "listitem_KeyDown", New KeyEventArgs(Keys.Enter))
                Assert.Equal("10", f.AvailableStockTextBox.Text)
                f.PhysicalStockTextBox.Text = "4"
                f.AddButton.PerformClick()
                ' The Change cell holds text, so it is compared with the string "-6".
                Assert.Equal("-6", f._stockTable.Rows(0)("Change"))
                f.ProcessButton.PerformClick()
                Assert.Equal(4D, BillingData.GetItemStockBalance(id))
                Assert.Equal("DEBIT", Scalar("SELECT AdjustType FROM StockAdjustments WHERE ProductId = @p0", id))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Opens the barcode form from the item list, picks the template at index 1 and the new item,
    ''' and adds 50 labels. The header must take the item name, the first line its sale price of
    ''' 100, and the total label must say 2 pages are needed; generating must then fill TempBarcodes
    ''' with 96 rows and show a one-page preview.
    ''' </summary>
    <Fact>
    Public Sub BarcodeLabelsOfAnItemArePreviewedOnAnA4Sheet()
        Dim name = NewName("Label")
        Dim id = AddProduct(name)
        Using dlg As New Dialogs("Yes")
            Dim search = Open(program.Dashboard.MenuItem18, Function() My.Forms.ItemSearchForm)
            Dim f = My.Forms.BarcodeForm
            Try
                search.BarcodeButton.PerformClick()
                f.TemplateTypeCombo.SelectedIndex = 1
                ' Clearing the selection first turns the next assignment into a change even if the
                ' item was already selected, so SelectedIndexChanged runs and fills in the header
                ' and price lines.
                f.ProductComboBox.SelectedIndex = -1
                f.ProductComboBox.SelectedIndex = f.ProductComboBox.FindStringExact(name)
                Assert.Equal(name, f.HeaderTextBox.Text, ignoreCase:=True)
                Assert.Equal("SALE PRICE : 100.00", f.Line1TextBox.Text)
                f.QtyTextBox.Text = "50"
                f.AddProductButton.PerformClick()
                Assert.Equal("You need 2 page(s) for printing 50 label(s)", f.TotalLabel.Text)
                f.GenerateButton.PerformClick()
                Assert.True(My.Forms.PreviewForm.Visible, String.Join(" | ", dlg.Shown))
                Assert.Equal(1, My.Forms.PreviewForm.DocumentViewer.PageCount)
                Assert.Equal(96, CInt(Scalar("SELECT COUNT(*) FROM TempBarcodes")))
                ' Print is also clicked in the preview, inside the Dialogs scope, so any prompt it
                ' raises gets the scope's answer.
                My.Forms.PreviewForm.PrintButton.PerformClick()
            Finally
                ' The forms are shut in the reverse of their opening order: preview, barcode form,
                ' then the item list.
                Shut(My.Forms.PreviewForm)
                Shut(f)
                Shut(search)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' With ZPL barcodes on and printer model TSC, each label's lines are read from
    ''' label-printer.txt next to the test binaries. The saved template's [header_1] and
    ''' [barcode_seq] must be replaced by the item name and the auto-saved barcode in each of the 2
    ''' labels.
    ''' </summary>
    <Fact>
    Public Sub LabelPrinterGetsEachLabelFromTheZplTemplateAndSavesTheBarcode()
        Dim name = NewName("Tsc")
        Dim id = AddProduct(name)
        Dim port = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "label-printer.txt")
        ' The file is deleted first so that only lines written by this test are read; lines that
        ' don't start with ^XA are left out of the count.
        IO.File.Delete(port)
        program.Dashboard.UseZplBarcode = True
        program.Dashboard._printerModel = "TSC"
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.BarcodeForm
            f.Show(program.Dashboard)
            Try
                f.TemplatesButton.PerformClick()
                My.Forms.ZplTemplateForm.TemplateTextBox.Text = "^XA^FD[header_1]^FS^FD[barcode_seq]^FS^XZ"
                My.Forms.ZplTemplateForm.SaveButton.PerformClick()
                Shut(My.Forms.ZplTemplateForm)
                f.ProductComboBox.SelectedIndex = -1
                f.ProductComboBox.SelectedIndex = f.ProductComboBox.FindStringExact(name)
                f.QtyTextBox.Text = "2"
                f.AddProductButton.PerformClick()
                f.AutoSaveCheckBox.Checked = True
                f.GenerateButton.PerformClick()
                ' With AutoSaveCheckBox ticked, generating stores the barcode in BarcodeAutoSaved,
                ' and that stored id is what the first label's [barcode_seq] must show.
                Dim barcode = Scalar("SELECT BarcodeId FROM BarcodeAutoSaved WHERE ProductId = @p0", id).ToString()
                Dim labels = IO.File.ReadAllLines(port).Where(Function(l) l.StartsWith("^XA")).ToList()
                Assert.Equal(2, labels.Count)
                Assert.Equal("^XA^FD" & name & "^FS^FD" & barcode & "^FS^XZ", labels(0), ignoreCase:=True)
            Finally
                program.Dashboard.UseZplBarcode = False
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Saves the first ZPL template twice and expects a single row named 'ZPL TEMPLATE 1' that
    ''' holds the second text.
    ''' </summary>
    <Fact>
    Public Sub ZplTemplateSavedTwiceKeepsOneTemplateWithTheLastText()
        ' A row already under that name is renamed aside first so the count starts from none; in
        ' Finally, the test's row is removed and the kept row gets its name back.
        Scalar("UPDATE BarcodeTemplates SET TemplateName = 'ZPL TEMPLATE 1 KEPT' WHERE TemplateName = 'ZPL TEMPLATE 1'")
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.ZplTemplateForm
            f.Show(program.Dashboard)
            Try
                f.TemplateTextBox.Text = "^XA^FD[header_1]^FS^XZ"
                f.SaveButton.PerformClick()
                f.TemplateTextBox.Text = "^XA^FD[barcode_seq]^FS^XZ"
                f.SaveButton.PerformClick()
                Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM BarcodeTemplates WHERE TemplateName = 'ZPL TEMPLATE 1'")))
                Assert.Equal("^XA^FD[barcode_seq]^FS^XZ", Scalar("SELECT ZPLTemplate FROM BarcodeTemplates WHERE TemplateName = 'ZPL TEMPLATE 1'"))
            Finally
                Shut(f)
                Scalar("DELETE FROM BarcodeTemplates WHERE TemplateName = 'ZPL TEMPLATE 1'")
                Scalar("UPDATE BarcodeTemplates SET TemplateName = 'ZPL TEMPLATE 1' WHERE TemplateName = 'ZPL TEMPLATE 1 KEPT'")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Adds Blue and Red variants in size M, each with 4 opening units, and processes them at GST
    ''' 12. Each must become a product named after the item, colour and size, for example "Shirt
    ''' 3f2a9c1b Red M", with CGST 12 / 2 = 6 and a stock balance of 4.
    ''' </summary>
    <Fact>
    Public Sub ItemVariantsAreSavedAsProductsWithHalfTheGstEachSide()
        Dim name = NewName("Shirt")
        AddGroupAndBrand(name)
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.ItemVariantForm
            f.Show(program.Dashboard)
            Try
                f.GroupComboBox.Text = name
                f.BrandComboBox.Text = name
                f.ItemNameTextBox.Text = name
                For Each color In {"Blue", "Red"}
                    f.ColorComboBox.Text = color
                    f.SizeComboBox.Text = "M"
                    f.PurchasePriceTextBox.Text = "200"
                    f.SalePriceTextBox.Text = "350"
                    f.OpeningQtyTextBox.Text = "4"
                    f.AddButton.PerformClick()
                Next
                ' The two AddButton clicks must leave two rows in the form's variant table before
                ' processing.
                Assert.Equal(2, f._variantTable.Rows.Count)
                f.GstRateTextBox.Text = "12"
                f.ProcessButton.PerformClick()
                Dim id = Scalar("SELECT Id FROM ProductMaster WHERE ProductName = @p0", name & " Red M")
                Assert.True(id IsNot Nothing, String.Join(" | ", dlg.Shown))
                Assert.Equal("6", Scalar("SELECT CGSTRate FROM ProductMaster WHERE Id = @p0", id).ToString())
                Assert.Equal(4D, BillingData.GetItemStockBalance(id.ToString()))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>Picks an item in a form's suggestion list as the Enter key in that list does.</summary>
    Private Shared Sub Pick(f As Form, box As TextBox, list As ListBox, handler As String, name As String)
        box.Text = name
        ' IndexOf returns −1 when the name isn't in the list, which leaves the handler with no
        ' selection.
        list.SelectedIndex = list.Items.IndexOf(name)
        Raise(f, handler, New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Picks the part, with a purchase price of 80, as a component of quantity 3 and the kit as the
    ''' finished item. The saved BoMRegister Amount must be 3 × 80 = 240, and BoMParticulars must
    ''' keep the quantity 3 for the part.
    ''' </summary>
    <Fact>
    Public Sub BillOfMaterialSavesItsComponentsAndCostPerUnit()
        Dim name = NewName("Kit")
        Dim part = AddProduct(name & " Part")
        ' The kit starts with no stock, and only its bill of material is needed here.
        Dim kit = AddProduct(name, 0)
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.BillOfMaterialForm
            f.Show(program.Dashboard)
            Try
                Pick(f, f.RawItemTextBox, f.RawItemsList, "listrawitems_KeyDown", name & " Part")
                Assert.Equal("80.00", f.UnitCostTextBox.Text)
                f.QuantityTextBox.Text = "3"
                f.AddComponentButton.PerformClick()
                Pick(f, f.FinishedItemTextBox, f.FinishedItemsList, "listfinishitems_KeyDown", name)
                f.ActiveCheckBox.Checked = True
                f.SaveButton.PerformClick()
                Dim bom = Scalar("SELECT Id FROM BoMRegister WHERE ItemId = @p0", kit)
                Assert.True(bom IsNot Nothing, String.Join(" | ", dlg.Shown))
                Assert.Equal(240D, CDec(Scalar("SELECT Amount FROM BoMRegister WHERE Id = @p0", bom)))
                Assert.Equal(3D, CDec(Scalar("SELECT Qty FROM BoMParticulars WHERE BoMTranId = @p0 AND ItemId = @p1", bom, part)))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Seeds a bill of 2 parts at 80, that is 160 per kit, and assembles 3 kits. The cost is 3 ×
    ''' 160 = 480, the kit's stock goes from 0 to 3, and the part's stock goes from 10 to 10 − 3 × 2
    ''' = 4.
    ''' </summary>
    <Fact>
    Public Sub AssemblingAnItemTakesItsComponentsOutOfStock()
        Dim name = NewName("Asm")
        Dim part = AddProduct(name & " Part")
        Dim kit = AddProduct(name, 0)
        Scalar("INSERT INTO BoMRegister (TranDate, BoMNo, ItemId, ItemName, Status, Amount, IsReverseBoM, Deleted) VALUES (@p2, @p1, @p0, @p1, 'ACTIVE', 160, 0, 0)", kit, name, Now.Date)
        Dim bom = Scalar("SELECT Id FROM BoMRegister WHERE ItemId = @p0", kit)
        Scalar("INSERT INTO BoMParticulars (BoMTranId, BoMNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Amount, Deleted) VALUES (@p0, 'B', 1, @p1, 'Part', 2, 'Nos', 80, 160, 0)", bom, part)
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.AssembledItemForm
            f.Show(program.Dashboard)
            Try
                f.BomComboBox.SelectedValue = bom
                ' A quantity with a stray letter must still show the 480.00 total, the same as the
                ' plain 3 typed next.
                f.QtyTextBox.Text = "3x"
                Assert.Equal("Total Cost : " & Defaults.CurrencySymbol & " 480.00", f.BalanceLabel.Text)
                f.QtyTextBox.Text = "3"
                Assert.Equal("Total Cost : " & Defaults.CurrencySymbol & " 480.00", f.BalanceLabel.Text)
                f.SaveButton.PerformClick()
                Assert.Equal(3D, BillingData.GetItemStockBalance(kit))
                Assert.Equal(4D, BillingData.GetItemStockBalance(part))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>Searches a search form for the keyword and waits for its one row.</summary>
    Private Shared Sub Find(worker As ComponentModel.BackgroundWorker, keyword As TextBox, search As Button, grid As DataGridView, text As String)
        ' Waits for the form's loader to finish before typing, then waits for exactly one row,
        ' which the unique keyword ensures. Making the row's fourth cell current points the menu
        ' actions that follow at that row.
        WaitFor(Function() Not worker.IsBusy)
        keyword.Text = text
        search.PerformClick()
        WaitFor(Function() grid.Visible AndAlso grid.Rows.Count = 1)
        grid.CurrentCell = grid.Rows(0).Cells(3)
    End Sub

    ''' <summary>
    ''' Seeds a BoM whose BoMNo is the unique name, finds it with Find, and deletes it from the
    ''' menu.
    ''' </summary>
    <Fact>
    Public Sub BomSearchFindsAndDeletesABillOfMaterial()
        Dim name = NewName("Boms")
        Scalar("INSERT INTO BoMRegister (TranDate, BoMNo, ItemId, ItemName, Status, Amount, IsReverseBoM, CreatedOn, Deleted) VALUES (@p1, @p0, 0, @p0, 'ACTIVE', 10, 0, @p1, 0)", name, Now)
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.BomSearchForm
            f.Show(program.Dashboard)
            Try
                Find(f.LoadWorker, f.KeywordTextBox, f.SearchButton, f.BomGrid, name)
                f.DeleteMenuItem.PerformClick()
                Assert.True(CBool(Scalar("SELECT Deleted FROM BoMRegister WHERE BoMNo = @p0", name)), String.Join(" | ", dlg.Shown))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BomListThatCannotBeReadSaysSo()
        ' An empty result means the check passed; any other text is used as the failure message.
        Dim failed = UnreadList(program.Dashboard.TwelfthMenuItem2, Function() My.Forms.BomSearchForm, "BoMRegister")
        Assert.True(failed = "", failed)
    End Sub

    ''' <summary>
    ''' Seeds an item, a BoM and a recipe under one name and runs BulkDelete on the item, BoM and
    ''' recipe lists. Each call returns "" on success, so only the texts of failing lists remain for
    ''' the message.
    ''' </summary>
    <Fact>
    Public Sub ItemBomAndRecipeListsBulkDeleteAsksThePasscodeOnceAndDeletesEveryTickedRow()
        Dim name = NewName("Bulk")
        Dim item = AddProduct(name, 0)
        ' The BoM and recipe rows use ItemId 0 and are found again by their BoMNo and ItemName.
        Scalar("INSERT INTO BoMRegister (TranDate, BoMNo, ItemId, ItemName, Status, Amount, IsReverseBoM, CreatedOn, Deleted) VALUES (@p1, @p0, 0, @p0, 'ACTIVE', 10, 0, @p1, 0)", name, Now)
        Scalar("INSERT INTO RecipeRegister (ItemId, ItemName, Status, CreatedOn, Deleted) VALUES ('0', @p0, 'ACTIVE', @p1, 0)", name, Now)
        Dim failed = {
            BulkDelete(My.Forms.ItemSearchForm, Function(f) f.ItemGrid, item, "DeleteLink_LinkClicked", "SELECT count(*) FROM ProductMaster WHERE Id = @p0 AND Deleted = 0", 19),
            BulkDelete(My.Forms.BomSearchForm, Function(f) f.BomGrid, Scalar("SELECT Id FROM BoMRegister WHERE BoMNo = @p0", name).ToString(), "DeleteLink_LinkClicked", "SELECT count(*) FROM BoMRegister WHERE Id = @p0 AND Deleted = 0", 8),
            BulkDelete(My.Forms.SearchRecipesForm, Function(f) f.RecipeGrid, Scalar("SELECT Id FROM RecipeRegister WHERE ItemName = @p0", name).ToString(), "LinkDelete_LinkClicked", "SELECT count(*) FROM RecipeRegister WHERE Id = @p0 AND Deleted = 0", 5)
        }.Where(Function(x) x <> "").ToList()
        Assert.True(failed.Count = 0, String.Join(Environment.NewLine, failed))
    End Sub

    ''' <summary>
    ''' Seeds a completed assembly and its PRODUCTION credit of 2 under a shared StockTrackerId, so
    ''' the item's balance starts at 2; deleting the assembly from the list must bring the balance
    ''' back to 0.
    ''' </summary>
    <Fact>
    Public Sub AssembledSearchDeletesAnAssemblyAndItsStockEntries()
        Dim name = NewName("Asms")
        Dim id = AddProduct(name, 0)
        Scalar("INSERT INTO AssembledRegister (TranDate, AssembledNo, BoMNo, ItemId, ItemName, Status, Amount, Qty, StockTrackerId, IsReverseBoM, Deleted) VALUES (@p2, @p1, 'B', @p0, @p1, 'COMPLETED', 10, 2, @p1, 0, 0)", id, name, Now.Date)
        Scalar("INSERT INTO ItemRegister (Type, TranDate, ItemId, CrQty, StockTrackerId, Deleted) VALUES ('PRODUCTION', @p2, @p0, 2, @p1, 0)", id, name, Now.Date)
        ' The balance is checked before the form opens, so a later 0 shows that the delete removed
        ' the credit and that the credit was seeded.
        Assert.Equal(2D, BillingData.GetItemStockBalance(id))
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.AssembledSearchForm
            f.Show(program.Dashboard)
            Try
                Find(f.LoadGridWorker, f.KeywordTextBox, f.SearchButton, f.ResultGrid, name)
                f.DeleteMenuItem.PerformClick()
                Assert.Equal(0D, BillingData.GetItemStockBalance(id))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>An item sheet as the import template lays it out: a header row, then one row of 29 columns an item.</summary>
    Private Shared Function ItemSheet(ParamArray rows()() As String) As String
        ' Each call writes a new temporary .xlsx named after a GUID, so two sheets within one test
        ' go to separate files.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        Using package As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(path))
            Dim sheet = package.Workbook.Worksheets.Add("Items")
            ' Only A1 is written in the header row; data rows start at row 2, with column 1
            ' holding each row's first value.
            sheet.Cells(1, 1).Value = "Type"
            For r = 0 To rows.Length - 1
                For c = 0 To rows(r).Length - 1
                    sheet.Cells(r + 2, c + 1).Value = rows(r)(c)
                Next
            Next
            package.Save()
        End Using
        Return path
    End Function

    ''' <summary>
    ''' First previews a sheet whose type is lower case and whose tenth column is "x"; the errors
    ''' label must show and the import group must stay hidden. Then a sheet with one product and one
    ''' service must preview cleanly and import: the product's stock balance is 5, the service row
    ''' has Type 'Service', and the sheet's brand name exists in BrandMaster.
    ''' </summary>
    <Fact>
    Public Sub ImportProductsAddsTheSheetsItemsAndRefusesAnInvalidSheet()
        Dim name = NewName("Imp")
        Dim product = {"Product", name, name, "", name, name, "Nos", "5", "400", "80", "100", "90", "120", "1234", "18", "", "", "", "N", "N", "N", "N", "N", "General", "", "N", "", "", ""}
        Dim service = CType(product.Clone(), String())
        ' The service differs from the product only in its type and in its name columns at indexes
        ' 4 and 5, so the import adds it as a separate row.
        service(0) = "Service" : service(4) = name & " Fix" : service(5) = service(4)
        Using dlg As New Dialogs("Yes")
            Dim f = My.Forms.ImportProductForm
            f.Show(program.Dashboard)
            Try
                Dim bad = CType(product.Clone(), String()) : bad(0) = "product" : bad(9) = "x"
                f.FilePathBox.Text = ItemSheet(bad)
                f.PreviewButton.PerformClick()
                ' Waits for the background preview to end with the errors label shown.
                WaitFor(Function() Not f.LoadGridWorker.IsBusy AndAlso f.ErrorsLabel.Visible)
                Assert.False(f.ImportGroup.Visible)
                f.FilePathBox.Text = ItemSheet(product, service)
                f.PreviewButton.PerformClick()
                WaitFor(Function() Not f.LoadGridWorker.IsBusy AndAlso f.ImportGroup.Visible)
                f.ImportButton.PerformClick()
                ' The import form hides itself once the import finishes, which ends this wait.
                WaitFor(Function() Not f.Visible)
                Assert.Equal(5D, BillingData.GetItemStockBalance(BillingData.GetProductIdByName(name)))
                Assert.Equal("Service", Scalar("SELECT Type FROM ProductMaster WHERE ProductName = @p0", name & " Fix"))
                Assert.Equal(name, Scalar("SELECT BrandName FROM BrandMaster WHERE BrandName = @p0", name).ToString(), ignoreCase:=True)
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>Answers the program's Save As dialog with the given file, once the dialog has read its folder: Mono's
    ''' reader thread throws when the dialog closes before it ends.</summary>
    Private Shared Function SaveAs(file As String) As Action(Of Form)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Return Sub(f)
                   ' The handler ignores every window that isn't titled "Save As".
                   If f.Text <> "Save As" Then Return
                   ' Finds each control that holds a non-public vfs field and reads its value. If
                   ' a thread in any value's worker field is still alive, the handler leaves the
                   ' dialog alone for now.
                   Dim readers = AllControls(f).Select(Function(c) c.GetType().GetField("vfs", flags)?.GetValue(c)).Where(Function(v) v IsNot Nothing)
                   If readers.Any(Function(v) CType(v.GetType().GetField("worker", flags).GetValue(v), Threading.Thread)?.IsAlive) Then Return
                   ' The file name goes into the first combo box whose text contains no "(*.",
                   ' which skips the file-type box; Save is then clicked.
                   AllControls(f).OfType(Of ComboBox)().First(Function(c) Not c.Text.Contains("(*.")).Text = file
                   AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Exports the searched item through the Save As dialog and reads the file back. Row 2 must
    ''' hold the item, with its name in column 5 and 18 in column 15, the same places as indexes 4
    ''' and 14 of the import rows.
    ''' </summary>
    <Fact>
    Public Sub ItemMasterExportsItsItemsInTheImportSheetLayout()
        Dim name = NewName("Xls")
        AddProduct(name)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), name.Replace(" ", "") & ".xlsx")
        Using dlg As New Dialogs("Yes")
            Dim f = Open(program.Dashboard.MenuItem18, Function() My.Forms.ItemSearchForm)
            Try
                f.KeywordTextBox.Text = name
                WaitFor(Function() Not f.LoadItemsWorker.IsBusy)
                f.SearchButton.PerformClick()
                WaitFor(Function() f.ItemGrid.Visible AndAlso f.ItemGrid.Rows.Count = 1)
                ' OnDialog is set just before the click, so the Save As dialog that the export
                ' opens receives this file.
                dlg.OnDialog = SaveAs(file)
                f.ExcelButton.PerformClick()
                Assert.True(IO.File.Exists(file), String.Join(" | ", dlg.Shown))
                Using package As New OfficeOpenXml.ExcelPackage(New IO.FileInfo(file))
                    Dim sheet = package.Workbook.Worksheets.First()
                    Assert.Equal(name, sheet.Cells(2, 5).Text, ignoreCase:=True)
                    Assert.Equal("18", sheet.Cells(2, 15).Text)
                End Using
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>Searches from the main window's search box, as its search button does.</summary>
    Private Function SearchFromMainWindow(Of T As Form)(searchType As String, keyword As String, form As Func(Of T)) As T
        ' The recent-activity box gets its first entry when nothing is selected, before the search
        ' type and keyword are set and the main window's search button is clicked.
        If program.Dashboard.RecentActivityTypeComboBox.SelectedIndex < 0 Then program.Dashboard.RecentActivityTypeComboBox.SelectedIndex = 0
        program.Dashboard.SearchTypeComboBox.SelectedItem = searchType
        program.Dashboard._txtkeyword.Text = keyword
        program.Dashboard._btnsearch.PerformClick()
        ' The factory is read twice; both reads return the same My.Forms default instance while
        ' that form stays open.
        Assert.True(form().Visible)
        Return form()
    End Function

    ''' <summary>
    ''' Turns on serial tracking for a product, credits one found unit by a stock adjustment, and
    ''' ties a serial to that adjustment through MAX(Id). The tag search must list the product and
    ''' then the adjustment with its reason and today's date.
    ''' </summary>
    <Fact>
    Public Sub TagSearchShowsWhereASerialNumberCameFrom()
        Dim name = NewName("Ser")
        Dim id = AddProduct(name)
        Scalar("UPDATE ProductMaster SET SerialTracking = 1 WHERE Id = @p0", id)
        Scalar("INSERT INTO StockAdjustments (TranDate, AdjustType, AdjustReason, ProductId, Qty, Amount, StockTrackerId, Deleted) VALUES (@p1, 'CREDIT', 'Found', @p0, 1, 80, '0', 0)", id, Now.Date)
        Dim serial = name.Replace(" ", "")
        Scalar("INSERT INTO StockSerials (SerialNo, ProductId, AccountType, AccountId, Deleted) VALUES (@p0, @p1, 'STOCK ADJUSTMENT CREDIT', (SELECT MAX(Id) FROM StockAdjustments), 0)", serial, id)
        Using dlg As New Dialogs("Yes")
            Dim f = SearchFromMainWindow("Search in Tag", serial, Function() My.Forms.SerialSearchForm)
            Try
                Dim rows = f.ResultGrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value & ": " & r.Cells(1).Value)
                ' The adjustment was seeded with today's date, and the grid shows dates as
                ' dd-MM-yyyy, so the expected text is built from Now in that format.
                Assert.Equal({"Product: " & name, "Stock Adjustment (Cr): Found on " & Format(Now, "dd-MM-yyyy")}, rows.ToArray())
            Finally
                Shut(f)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Seeds a stock of 7 and checks the stock search's grid: the stock column must be shown and
    ''' hold 7, and the sale price column must hold AddProduct's 100.
    ''' </summary>
    <Fact>
    Public Sub StockSearchShowsAnItemsPricesAndStock()
        Dim name = NewName("Stk")
        AddProduct(name, 7)
        Using dlg As New Dialogs("Yes")
            Dim f = SearchFromMainWindow("Search in Stock", name, Function() My.Forms.PriceSearchForm)
            Try
                WaitFor(Function() f.ResultsGrid.Visible AndAlso f.ResultsGrid.Rows.Count = 1)
                Assert.True(f.StockAvailableColumn.Visible)
                Assert.Equal(7D, CDec(f.ResultsGrid.Rows(0).Cells(f.StockAvailableColumn.Index).Value))
                Assert.Equal(100D, CDec(f.ResultsGrid.Rows(0).Cells(f.SalePriceColumn.Index).Value))
            Finally
                Shut(f)
            End Try
        End Using
    End Sub
End Class
