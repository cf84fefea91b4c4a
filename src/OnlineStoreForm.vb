' Declares the fields of a Windows Forms form class marked as designer generated: a component
' container, a long run of WithEvents controls, menus, grid columns and BackgroundWorker
' components, and a few Date and DataTable fields. No method appears here, so nothing in this file
' creates, shows, fills or disposes these members. None of them has an initializer, so each
' reference field starts as Nothing and each Date field starts as DateTime.MinValue. A WithEvents
' field is what a Handles clause binds to, so renaming or retyping one changes which handlers can
' attach to it.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds Nothing until it is assigned, because it has no initializer; code that adds components
    ''' to it or disposes it must check for Nothing first.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' A Handles clause follows the field, not the control. Assigning another control to one of
    ''' these fields moves its handlers to the new instance and detaches the old one. Assigning
    ''' Nothing detaches them.
    ''' </summary>
    Friend WithEvents _mainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _firstPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' These links are plain Labels, so they raise Click but not LinkClicked, and they take no
    ''' focus.
    ''' </summary>
    Friend WithEvents _linkStoreConfig As System.Windows.Forms.Label
    Friend WithEvents _linkStoreItems As System.Windows.Forms.Label
    Friend WithEvents _linkOnlineOrders As System.Windows.Forms.Label
    ''' <summary>
    ''' A TableLayoutPanel places each child by row and column. With the default GrowStyle of
    ''' AddRows, adding a child when every cell is taken appends a row instead of failing.
    ''' </summary>
    Friend WithEvents _ordersLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _secondPanel As System.Windows.Forms.Panel
    Friend WithEvents _innerLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _thirdPanel As System.Windows.Forms.Panel
    Friend WithEvents _businessNameLabel As System.Windows.Forms.Label
    Friend WithEvents _seventhPanel As System.Windows.Forms.Panel
    Friend WithEvents _ninthPanel As System.Windows.Forms.Panel
    Friend WithEvents _itemsPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' With the default DropDown style a ComboBox accepts typed text that matches no item. That
    ''' text appears in Text while SelectedIndex stays -1, so reading only SelectedItem misses what
    ''' the user typed.
    ''' </summary>
    Friend WithEvents _vitalStatsComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label17 As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _storeOrderReceivedLabel As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _storeOrderAmountLabel As System.Windows.Forms.Label
    Friend WithEvents _storeVisitsLabel As System.Windows.Forms.Label
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _storePendingOrdersLabel As System.Windows.Forms.Label
    Friend WithEvents _activeCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents _storeActiveItemsLabel As System.Windows.Forms.Label
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _storeTotalItemsLabel As System.Windows.Forms.Label
    Friend WithEvents _footerLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox cannot take focus, so these image buttons are skipped by Tab and react only to
    ''' mouse clicks, never to Enter or Space.
    ''' </summary>
    Friend WithEvents _shareWhatsAppButton As System.Windows.Forms.PictureBox
    Friend WithEvents _shareMessageButton As System.Windows.Forms.PictureBox
    Friend WithEvents _shareCopyButton As System.Windows.Forms.PictureBox
    Friend WithEvents _shareEmailButton As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' DoWork runs on a thread-pool thread and must not touch any control on this form.
    ''' ProgressChanged and RunWorkerCompleted come back on the UI thread when RunWorkerAsync is
    ''' called from it. Calling RunWorkerAsync while IsBusy is True throws
    ''' InvalidOperationException.
    ''' </summary>
    Friend WithEvents _backgroundOnlineOrders As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' A ContextMenuStrip opens on right click only for a control whose ContextMenuStrip property
    ''' points to it, or when Show is called. A right click on a DataGridView does not move
    ''' CurrentCell or change the selection by itself, so a handler that reads the current row can
    ''' get the row clicked before, not the one under the cursor.
    ''' </summary>
    Friend WithEvents _contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _detailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _convert2InvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _rejectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ReportProgress throws InvalidOperationException unless WorkerReportsProgress is True, and
    ''' CancelAsync throws unless WorkerSupportsCancellation is True. CancelAsync only sets
    ''' CancellationPending, so DoWork has to poll it and set e.Cancel itself.
    ''' </summary>
    Friend WithEvents _backgroundStoreItems As System.ComponentModel.BackgroundWorker
    Friend WithEvents _contextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _itemActionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _markAsHotDealToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _markAsOutOfStockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _itemExtraMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' One ToolTip component serves many controls. SetToolTip stores a separate text for each
    ''' control, and passing Nothing or an empty string removes the tip from that control.
    ''' </summary>
    Friend WithEvents _helpToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Each sync worker is a separate instance with its own IsBusy, so one being idle says nothing
    ''' about the other three.
    ''' </summary>
    Friend WithEvents _backgroundSync As System.ComponentModel.BackgroundWorker
    Friend WithEvents _backgroundSyncConfig As System.ComponentModel.BackgroundWorker
    Friend WithEvents _backgroundSyncOrders As System.ComponentModel.BackgroundWorker
    Friend WithEvents _backgroundSyncItems As System.ComponentModel.BackgroundWorker
    Friend WithEvents _discountCouponsLink As System.Windows.Forms.Label
    Friend WithEvents _contentPanel As System.Windows.Forms.Panel
    Friend WithEvents _configurationPanel As System.Windows.Forms.Panel
    Friend WithEvents _panelStoreSettings As System.Windows.Forms.Panel
    Friend WithEvents _configGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _storeConfigButton As System.Windows.Forms.Button
    Friend WithEvents _panelStoreSeo As System.Windows.Forms.Panel
    ''' <summary>
    ''' An empty TextBox returns "" from Text, never Nothing. MaxLength limits only what the user
    ''' types, so text assigned from code can be longer.
    ''' </summary>
    Friend WithEvents _seoDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _seoKeywordsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _storeYoutubeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _instagramTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _storeTwitterTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _groupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents _storeSeoButton As System.Windows.Forms.Button
    Friend WithEvents _label48 As System.Windows.Forms.Label
    Friend WithEvents _label49 As System.Windows.Forms.Label
    Friend WithEvents _seoTitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label51 As System.Windows.Forms.Label
    Friend WithEvents _storeFacebookTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label52 As System.Windows.Forms.Label
    Friend WithEvents _panelStoreInformation As System.Windows.Forms.Panel
    Friend WithEvents _storeGstinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label36 As System.Windows.Forms.Label
    Friend WithEvents _errorStoreEmail As System.Windows.Forms.PictureBox
    Friend WithEvents _errorStoreContact As System.Windows.Forms.PictureBox
    Friend WithEvents _errorStorePin As System.Windows.Forms.PictureBox
    Friend WithEvents _errorStoreState As System.Windows.Forms.PictureBox
    Friend WithEvents _errorStoreAddress As System.Windows.Forms.PictureBox
    Friend WithEvents _errorStoreCity As System.Windows.Forms.PictureBox
    Friend WithEvents _errorStoreName As System.Windows.Forms.PictureBox
    Friend WithEvents _groupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents _storeInfoSaveButton As System.Windows.Forms.Button
    Friend WithEvents _bannerGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _noBannerLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning Nothing to a PictureBox's Image does not dispose the old Image. An image loaded
    ''' with Image.FromFile keeps its file locked until that Image is disposed, so swapping or
    ''' removing a banner or logo has to dispose the previous image or the file stays in use.
    ''' </summary>
    Friend WithEvents _bannerImage As System.Windows.Forms.PictureBox
    Friend WithEvents _removeBannerButton As System.Windows.Forms.Button
    Friend WithEvents _selectBannerButton As System.Windows.Forms.Button
    Friend WithEvents _groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _label34 As System.Windows.Forms.Label
    Friend WithEvents _noLogoLabel As System.Windows.Forms.Label
    Friend WithEvents _logoImage As System.Windows.Forms.PictureBox
    Friend WithEvents _removeLogoButton As System.Windows.Forms.Button
    Friend WithEvents _selectLogoButton As System.Windows.Forms.Button
    Friend WithEvents _bannerNoteLabel As System.Windows.Forms.Label
    Friend WithEvents _label32 As System.Windows.Forms.Label
    Friend WithEvents _label31 As System.Windows.Forms.Label
    Friend WithEvents _label30 As System.Windows.Forms.Label
    Friend WithEvents _label29 As System.Windows.Forms.Label
    Friend WithEvents _label28 As System.Windows.Forms.Label
    Friend WithEvents _label27 As System.Windows.Forms.Label
    Friend WithEvents _storeEmailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label26 As System.Windows.Forms.Label
    Friend WithEvents _storeContactTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label25 As System.Windows.Forms.Label
    Friend WithEvents _storePinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label24 As System.Windows.Forms.Label
    Friend WithEvents _storeCountryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label23 As System.Windows.Forms.Label
    Friend WithEvents _label22 As System.Windows.Forms.Label
    ''' <summary>
    ''' SelectedIndex changes, and SelectedIndexChanged fires, when it is set from code as well as
    ''' by the user. A handler that loads data on that event also runs while the form fills the
    ''' combo.
    ''' </summary>
    Friend WithEvents _storeStateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _storeCityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label21 As System.Windows.Forms.Label
    Friend WithEvents _storeAddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label19 As System.Windows.Forms.Label
    Friend WithEvents _storeNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _configSettingsLink As System.Windows.Forms.Label
    Friend WithEvents _configSeoLink As System.Windows.Forms.Label
    Friend WithEvents _configStoreInfoLink As System.Windows.Forms.Label
    Friend WithEvents _configNoteLabel As System.Windows.Forms.Label
    Friend WithEvents _panelStoreItems As System.Windows.Forms.Panel
    Friend WithEvents _addItemButton As System.Windows.Forms.Button
    Friend WithEvents _exportItemsButton As System.Windows.Forms.Button
    Friend WithEvents _itemHotDealLabel As System.Windows.Forms.Label
    Friend WithEvents _itemOutOfStockLabel As System.Windows.Forms.Label
    Friend WithEvents _itemDisabledLabel As System.Windows.Forms.Label
    Friend WithEvents _itemEnabledLabel As System.Windows.Forms.Label
    Friend WithEvents _itemStatusLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the Label links above, a LinkLabel raises LinkClicked as well as Click, takes focus
    ''' and can be activated from the keyboard. A handler on Click alone still runs on a mouse click
    ''' but not on Enter or Space.
    ''' </summary>
    Friend WithEvents _itemDisabledLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _itemMaskLabel As System.Windows.Forms.Label
    Friend WithEvents _itemFilterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _itemSearchButton As System.Windows.Forms.Button
    Friend WithEvents _linkItemEnabled As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' When DataSource is a DataTable, each bound row's DataBoundItem is a DataRowView. With
    ''' AllowUserToAddRows True, the grid shows one extra new row whose cells hold Nothing, and that
    ''' row is counted in Rows.Count, so a loop over all rows meets it.
    ''' </summary>
    Friend WithEvents _itemsDataGridView As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' CheckedChanged fires when Checked is set from code as well as by a click. A handler that
    ''' ticks every grid row and a grid handler that updates this box can set off each other unless
    ''' one of them is guarded.
    ''' </summary>
    Friend WithEvents _itemSelectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _itemDeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _itemSelectLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _itemKeywordBox As System.Windows.Forms.TextBox
    Friend WithEvents _onlineOrdersPanel As System.Windows.Forms.Panel
    Friend WithEvents _excelOrderButton As System.Windows.Forms.Button
    Friend WithEvents _orderRejectedLabel As System.Windows.Forms.Label
    Friend WithEvents _orderPendingLabel As System.Windows.Forms.Label
    Friend WithEvents _orderAmountLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' An animated image in a PictureBox advances its frames on the UI thread. While that thread is
    ''' blocked by long work, the loading animation stops moving, so the work has to run elsewhere
    ''' for the indicator to animate.
    ''' </summary>
    Friend WithEvents _imageOrderLoading As System.Windows.Forms.PictureBox
    Friend WithEvents _imageNoRecordsOrder As System.Windows.Forms.PictureBox
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _ordersFilterPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' DateTimePicker.Value starts as the current time of day. An end bound of 14:30 on the picked
    ''' day leaves out orders placed later that day unless only .Date is compared. Setting Value
    ''' outside MinDate..MaxDate throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents _toDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _panel6 As System.Windows.Forms.Panel
    Friend WithEvents _label14 As System.Windows.Forms.Label
    Friend WithEvents _filterPanel As System.Windows.Forms.Panel
    Friend WithEvents _filterLabel As System.Windows.Forms.Label
    Friend WithEvents _panel11 As System.Windows.Forms.Panel
    Friend WithEvents _label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' ValueChanged fires on every change, including values set from code. Nothing in these two
    ''' pickers keeps the from value at or before the to value. If from is 18:00 and to is 09:00 on
    ''' the same day, a test such as from &lt;= x &lt;= to matches no order at all.
    ''' </summary>
    Friend WithEvents _fromDatePicker As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' While nothing is chosen, SelectedIndex is -1 and SelectedItem is Nothing. Code reading the
    ''' period must allow for that state.
    ''' </summary>
    Friend WithEvents _periodSelectCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _maskLabel As System.Windows.Forms.Label
    Friend WithEvents _filterCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _searchButton As System.Windows.Forms.Button
    Friend WithEvents _linkReject As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' When the user sorts by clicking a header, the grid sorts the bound DataView, not the
    ''' DataTable. After a sort, grid row 0 no longer matches DataTable row 0, so a row has to be
    ''' reached through its DataBoundItem and not through its index.
    ''' </summary>
    Friend WithEvents _ordersDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _selectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _deleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkSelect As System.Windows.Forms.LinkLabel
    Friend WithEvents _keywordBox As System.Windows.Forms.TextBox
    Friend WithEvents _discountCouponsPanel As System.Windows.Forms.Panel
    Friend WithEvents _addCouponButton As System.Windows.Forms.Button
    Friend WithEvents _exportCouponsButton As System.Windows.Forms.Button
    Friend WithEvents _couponAllLabel As System.Windows.Forms.Label
    Friend WithEvents _couponDisabledLabel As System.Windows.Forms.Label
    Friend WithEvents _couponEnabledLabel As System.Windows.Forms.Label
    Friend WithEvents _couponLoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents _imageNoCouponRecords As System.Windows.Forms.PictureBox
    Friend WithEvents _couponsTitleLabel As System.Windows.Forms.Label
    Friend WithEvents _couponDisabledLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _couponMaskLabel As System.Windows.Forms.Label
    Friend WithEvents _couponFilterCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _couponSearchButton As System.Windows.Forms.Button
    Friend WithEvents _couponEnabledLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _couponsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _couponSelectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _couponDeleteLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkCouponSelect As System.Windows.Forms.LinkLabel
    Friend WithEvents _couponKeywordTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' An exception thrown in DoWork does not reach the UI as a crash. It arrives in
    ''' RunWorkerCompleted as e.Error, and reading e.Result while e.Error is set throws
    ''' TargetInvocationException, so the completed handler has to check e.Error and e.Cancelled
    ''' first.
    ''' </summary>
    Friend WithEvents _backgroundCoupons As System.ComponentModel.BackgroundWorker
    Friend WithEvents _contextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _firstContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _secondContextMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The same commit timing and Nothing value apply to this column.
    ''' </summary>
    Friend WithEvents _selectAllCoupon As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' A column is bound by matching its DataPropertyName to a DataTable column name, and an empty
    ''' DataPropertyName leaves it unbound. With AutoGenerateColumns True, every table column that
    ''' no grid column claims gets an extra column added at bind time.
    ''' </summary>
    Friend WithEvents _couponTextColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _couponTextColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _usageLimit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _typeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _discountValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _minOrderValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _maxDiscount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _codeStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _couponLabelOne As System.Windows.Forms.Label
    Friend WithEvents _storePaidAmountLabel As System.Windows.Forms.Label
    Friend WithEvents _couponLabelThree As System.Windows.Forms.Label
    Friend WithEvents _storeCodAmountLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the share images, the sync, publish and upgrade buttons are mouse-only.
    ''' </summary>
    Friend WithEvents _syncButton As System.Windows.Forms.PictureBox
    Friend WithEvents _publishButton As System.Windows.Forms.PictureBox
    Friend WithEvents _upgradeButton As System.Windows.Forms.PictureBox
    Friend WithEvents _pictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents _label42 As System.Windows.Forms.Label
    Friend WithEvents _promoImage As System.Windows.Forms.PictureBox
    Friend WithEvents _copyButton As System.Windows.Forms.PictureBox
    Friend WithEvents _viewButton As System.Windows.Forms.PictureBox
    Friend WithEvents _youtubePromoButton As System.Windows.Forms.PictureBox
    Friend WithEvents _promoDetailLabel As System.Windows.Forms.Label
    Friend WithEvents _promoHeadingLabel As System.Windows.Forms.Label
    Friend WithEvents _upgradeNowLabel As System.Windows.Forms.Label
    Friend WithEvents _qrCodeButton As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A tick in a DataGridViewCheckBoxColumn cell is not written to its Value until the cell
    ''' leaves edit mode or CommitEdit is called. A click handler reading Value can therefore still
    ''' see the old state. A new row's cell can also hold Nothing rather than False.
    ''' </summary>
    Friend WithEvents _selectAll As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' In a bound cell a database null reads as DBNull.Value, not Nothing. CStr, CDec or CInt on
    ''' that value throws InvalidCastException, so a cell that may be empty needs an IsDBNull check
    ''' before it is converted.
    ''' </summary>
    Friend WithEvents _serialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _statusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _quotationNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _qDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _clientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _mobileNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _clientGstin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _paidColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _storeIdLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting a TabPage's Visible to False does not hide its tab. A page is hidden only by
    ''' removing it from TabPages and shown again by inserting it back at the wanted index.
    ''' </summary>
    Friend WithEvents _mainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents _firstTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _secondTabPage As System.Windows.Forms.TabPage
    ''' <summary>
    ''' This is one of five separate DevExpress RichEditControl fields, one for each text on its own
    ''' tab. Each holds its own document, so loading or saving one has no effect on the others.
    ''' </summary>
    Friend WithEvents _aboutRichText As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents _tabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents _fourthTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _upgradeTermsLabel As System.Windows.Forms.Label
    Friend WithEvents _termsRichEdit As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents _upgradeRefundLabel As System.Windows.Forms.Label
    Friend WithEvents _refundPolicyRichEdit As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents _upgradePrivacyLabel As System.Windows.Forms.Label
    Friend WithEvents _privacyRichEdit As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents _infoLabelOne As System.Windows.Forms.Label
    Friend WithEvents _syncPendingLabel As System.Windows.Forms.Label
    Friend WithEvents _panelStoreLiveSettings As System.Windows.Forms.Panel
    Friend WithEvents _linkLivePaymentGateway As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLiveEmailGateway As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLiveHeaderNotification As System.Windows.Forms.LinkLabel
    Friend WithEvents _configLiveSettingsLabel As System.Windows.Forms.Label
    Friend WithEvents _linkLiveChatWidget As System.Windows.Forms.LinkLabel
    Friend WithEvents _infoLabelTwo As System.Windows.Forms.Label
    Friend WithEvents _linkLiveBanner As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkStoreItemColl As System.Windows.Forms.Label
    Friend WithEvents _linkStoreItemList As System.Windows.Forms.Label
    Friend WithEvents _itemsListPanel As System.Windows.Forms.Panel
    ''' <summary>
    ''' EditValue holds the key from the ValueMember column of the row chosen, not the shown text.
    ''' When nothing is chosen it can be Nothing or DBNull.Value, so both cases have to be handled
    ''' before it is converted.
    ''' </summary>
    Friend WithEvents _lookUpParentEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents _imageItemLoading As System.Windows.Forms.PictureBox
    Friend WithEvents _imageNoItemRecords As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' In a DevExpress ComboBoxEdit the value is read through EditValue or Text. With the standard
    ''' text style the user can type text that is not among the items.
    ''' </summary>
    Friend WithEvents _itemFilterComboBox2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents _itemsPanel2 As System.Windows.Forms.Panel
    Friend WithEvents _itemCategoriesPanel As System.Windows.Forms.Panel
    Friend WithEvents _label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' FocusedNode is Nothing when the tree is empty or no node has focus, so a menu command that
    ''' acts on the focused category has to check for Nothing first.
    ''' </summary>
    Friend WithEvents _categoryTreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents _linkStoreItemCat As System.Windows.Forms.Label
    Friend WithEvents _imageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents _addCategoryLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _categoryContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _categoryMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _categoryMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _collectionItemsPanel As System.Windows.Forms.Panel
    Friend WithEvents _addCollectionLink As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' The same bound-grid rules apply here: the new row holds Nothing, database nulls read as
    ''' DBNull.Value, and a sorted view changes row order.
    ''' </summary>
    Friend WithEvents _collectionsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CollectionsLoadingImage2 As System.Windows.Forms.PictureBox
    Friend WithEvents _collectionsNoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents _backgroundCollections As System.ComponentModel.BackgroundWorker
    Friend WithEvents _collectionTextColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _collectionTextColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _collectionTextColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Sort order follows the bound column's type. If the underlying DataTable column holds
    ''' strings, the counts "9", "10" and "12" sort as "10", "12", "9". A numeric column sorts them
    ''' as 9, 10, 12.
    ''' </summary>
    Friend WithEvents _itemCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _collectionTextColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _collectionContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _collectionMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _collectionMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _infoLabel47 As System.Windows.Forms.Label
    Friend WithEvents _infoLabel45 As System.Windows.Forms.Label
    Friend WithEvents _linkLiveDelivery As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLiveLocation As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLiveLogo As System.Windows.Forms.LinkLabel
    Friend WithEvents _linkLiveMisc As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' The two set-image menu items are separate ToolStripMenuItem instances, so each one raises
    ''' its own Click and needs its own Handles or AddHandler.
    ''' </summary>
    Friend WithEvents _setImageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _setImageMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _detailsPanel4 As System.Windows.Forms.Panel
    Friend WithEvents _detailsLabel9 As System.Windows.Forms.Label
    Friend WithEvents _activateRazorpayLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _detailsPanel12 As System.Windows.Forms.Panel
    Friend WithEvents _detailsLabel37 As System.Windows.Forms.Label
    Friend WithEvents _domainNameLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _shippingTabPage As System.Windows.Forms.TabPage
    Friend WithEvents _upgradeShippingLabel As System.Windows.Forms.Label
    Friend WithEvents _shippingPolicyEditor As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents _itemSyncQtyLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _itemSetQtyLink As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' The same commit timing and Nothing value apply to this column.
    ''' </summary>
    Friend WithEvents _selectAllColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents _gridTextColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _gridTextColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _imageCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _gridTextColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A numeric format in DefaultCellStyle.Format, such as N2, applies only when the cell value is
    ''' a number. A price held as a string is shown exactly as stored.
    ''' </summary>
    Friend WithEvents _salePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _gridTextColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _enabledColumn As System.Windows.Forms.DataGridViewTextBoxColumn
#End If

    ''' <summary>
    ''' Date is a value type, so this field can never be Nothing. Assigning Nothing to it stores
    ''' DateTime.MinValue.
    ''' </summary>
    Private _storeDateTime As Date
    ''' <summary>
    ''' These bounds carry a time of day. If _fromDate is taken at 10:00, an order placed at 09:00
    ''' on the same day fails a test of x &gt;= _fromDate, unless both sides are reduced to .Date
    ''' first.
    ''' </summary>
    Private _fromDate As Date
    Private _toDate As Date
    ''' <summary>
    ''' The same rule applies here: FromDate and ToDate differ from _fromDate and _toDate only by
    ''' the underscore. Both pairs are Date, so until assigned they hold DateTime.MinValue, and a
    ''' range that ends at that value contains no real date.
    ''' </summary>
    Private FromDate As Date
    Private ToDate As Date
    ''' <summary>
    ''' A DataTable is safe for concurrent reads, but writes need synchronisation. A table bound to
    ''' a grid should therefore be filled off-grid and then assigned, or changed only on the UI
    ''' thread. Until assigned the field is Nothing, which is different from a table with zero rows.
    ''' </summary>
    Private _orderTable As DataTable
    ''' <summary>
    ''' Like _orderTable, this is Nothing until assigned, so Rows.Count cannot be read on it before
    ''' then.
    ''' </summary>
    Private _couponsTable As DataTable
    ''' <summary>
    ''' Like the other tables, this is Nothing until assigned, and a table with zero rows is a
    ''' different state from Nothing.
    ''' </summary>
    Private _collectionsTable As DataTable
    ''' <summary>
    ''' _couponTable and _couponsTable are two separate fields whose names differ by one letter.
    ''' Each stays Nothing until it is assigned on its own.
    ''' </summary>
    Private _couponTable As DataTable
End Class
