' Imports SQL Server Compact data types and the AForge DirectShow capture types, then declares the
' state of a Windows Forms window for one customer record. The declarations fall into three
' groups: controls and grid columns held in WithEvents fields, a video capture device with a
' selected index, and plain fields for a client reference, a date range, an edit flag, several
' DataTables and a string array. No field has an initializer, so each starts at its type default
' (Nothing, False, zero or Date.MinValue) and has to be assigned before it is used.
Imports System.Data.SqlServerCe
Imports AForge.Video.DirectShow

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class CustomerAccountForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#If False Then
    ''' <summary>
    ''' Because these fields are declared WithEvents, their Handles clauses are attached when a
    ''' control is assigned and detached when the field is reassigned or set to Nothing. Replacing a
    ''' control at run time moves its handlers to the new instance.
    ''' </summary>
    Friend WithEvents _invoiceSearchButton As Button
    ''' <summary>
    ''' A GroupBox is a container: controls placed in it are hidden, disabled and moved together
    ''' with it, and any RadioButtons inside it form one exclusive set apart from those elsewhere.
    ''' </summary>
    Friend WithEvents _invoiceGroupBox As GroupBox
    Friend WithEvents _noInvoicesImage As PictureBox
    ''' <summary>
    ''' A DataGridView whose DataSource is a DataTable shows that table's rows directly, so clearing
    ''' or refilling the same table updates the grid without touching DataSource, while a new table
    ''' instance has to be assigned again.
    ''' </summary>
    Friend WithEvents _invoiceGrid As DataGridView
    ''' <summary>
    ''' Value always carries a time of day as well as a date, so comparing it straight against
    ''' stored dates can leave out records from later on the end day; comparing on Value.Date avoids
    ''' that.
    ''' </summary>
    Friend WithEvents _invoiceToPicker As DateTimePicker
    Friend WithEvents _invoiceInfoLabel As Label
    ''' <summary>
    ''' A ContextMenuStrip opens only on controls whose ContextMenuStrip property points to it, and
    ''' right-clicking a DataGridView cell does not move the current row, so a menu action that
    ''' reads CurrentRow may act on a row other than the one clicked.
    ''' </summary>
    Friend WithEvents _invoiceContextMenu As ContextMenuStrip
    Friend WithEvents _viewInvoiceMenuItem As ToolStripMenuItem
    Friend WithEvents _disableButton As Button
    ''' <summary>
    ''' One ToolTip component serves many controls: each control's text is set through SetToolTip on
    ''' this component, not through a property of the control itself.
    ''' </summary>
    Friend WithEvents _toolTip As ToolTip
    Friend WithEvents _emailButton As Button
    Friend WithEvents _smsButton As Button
    Friend WithEvents _reminderPicture As PictureBox
    Friend WithEvents _captureButton As Button
    Friend WithEvents _videoDeviceButton As Button
    Friend WithEvents _removeButton As Button
    ''' <summary>
    ''' DoWork runs on a thread-pool thread and must not touch controls. ProgressChanged and
    ''' RunWorkerCompleted are raised on the UI thread when the worker is started from it, so grid
    ''' and label updates belong in those handlers.
    ''' </summary>
    Friend WithEvents _accountLoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents _printReceiptMenuItem As ToolStripMenuItem
    Friend WithEvents _deleteButton As Button
    Friend WithEvents _accountInfoGroupBox As GroupBox
    ''' <summary>
    ''' Labels with AutoSize on grow with their text, so a long value can run into neighbouring
    ''' controls in a fixed layout.
    ''' </summary>
    Friend WithEvents _accountHeaderLabel As Label
    Friend WithEvents _memberIdLabel As Label
    Friend WithEvents _accountStatusLabel As Label
    Friend WithEvents _accountNumberLabel As Label
    Friend WithEvents _accountDateLabel As Label
    Friend WithEvents _accountBalanceLabel As Label
    Friend WithEvents _actionsGroupBox As GroupBox
    Friend WithEvents _invoiceButton As Button
    Friend WithEvents _fieldInfoLabel As Label
    Friend WithEvents _mobileErrorImage As PictureBox
    Friend WithEvents _addressErrorImage As PictureBox
    Friend WithEvents _nameErrorImage As PictureBox
    Friend WithEvents _label15 As Label
    Friend WithEvents _label14 As Label
    Friend WithEvents _label17 As Label
    Friend WithEvents _label10 As Label
    ''' <summary>
    ''' A TextBox never returns Nothing from Text; an untouched box gives an empty string, so an
    ''' emptiness check has to test length or use String.IsNullOrWhiteSpace rather than test for
    ''' Nothing.
    ''' </summary>
    Friend WithEvents _contactTextBox As TextBox
    Friend WithEvents _addressTextBox As TextBox
    Friend WithEvents _nameTextBox As TextBox
    Friend WithEvents _emailTextBox As TextBox
    Friend WithEvents _groupBox2 As GroupBox
    ''' <summary>
    ''' While nothing is chosen, SelectedIndex is -1 and SelectedItem is Nothing, so reading the
    ''' choice needs that case handled; with DropDownStyle set to DropDown the user can also type
    ''' text that matches no item.
    ''' </summary>
    Friend WithEvents _docTypeComboBox As ComboBox
    Friend WithEvents _docNoTextBox As TextBox
    Friend WithEvents _documentTypeLabel As Label
    Friend WithEvents _documentNumberLabel As Label
    Friend WithEvents _profileSaveButton As Button
    Friend WithEvents _groupBox4 As GroupBox
    Friend WithEvents _groupBox15 As GroupBox
    Friend WithEvents _label43 As Label
    Friend WithEvents _profileRemarksTextBox As TextBox
    Friend WithEvents _label42 As Label
    Friend WithEvents _mainTabControl As TabControl
    Friend WithEvents _profileTab As TabPage
    Friend WithEvents _accountsGroupBox As GroupBox
    Friend WithEvents _accountsTitleLabel As Label
    Friend WithEvents _accountsSummaryLabel As Label
    Friend WithEvents _accountsHeaderLabel As Label
    Friend WithEvents _accountsTab As TabPage
    Friend WithEvents _accountListGroupBox As GroupBox
    Friend WithEvents _loadingImage As PictureBox
    Friend WithEvents _noAccountsImage As PictureBox
    Friend WithEvents _accountsGrid As DataGridView
    Friend WithEvents _writeOffButton As Button
    Friend WithEvents _acAdjustmentsButton As Button
    Friend WithEvents _acPaymentButton As Button
    Friend WithEvents _paymentHistoryTab As TabPage
    Friend WithEvents _paymentHistorySearchButton As Button
    Friend WithEvents _paymentHistoryToPicker As DateTimePicker
    Friend WithEvents _label45 As Label
    Friend WithEvents _label53 As Label
    Friend WithEvents _paymentFromPicker As DateTimePicker
    Friend WithEvents _paymentHistoryGroup As GroupBox
    Friend WithEvents _paymentHistoryGrid As DataGridView
    Friend WithEvents _invoicesTab As TabPage
    Friend WithEvents _invoiceFromPicker As DateTimePicker
    Friend WithEvents _profileImage As PictureBox
    ''' <summary>
    ''' The player shows frames from the source assigned to its VideoSource property and drives that
    ''' source's frame thread, which keeps running until the player or the source is stopped,
    ''' including after the form is hidden.
    ''' </summary>
    Friend WithEvents _cameraFeedPlayer As AForge.Controls.VideoSourcePlayer
    Friend WithEvents _cameraGroup As GroupBox
    Friend WithEvents _printReceiptContextMenu As ContextMenuStrip
    Friend WithEvents _quotationsTab As TabPage
    Friend WithEvents _alertsTab As TabPage
    Friend WithEvents _pinCodeTextBox As TextBox
    Friend WithEvents _label5 As Label
    Friend WithEvents _cityLabel As Label
    Friend WithEvents _cityTextBox As TextBox
    Friend WithEvents _countryLabel As Label
    Friend WithEvents _countryTextBox As TextBox
    Friend WithEvents _label7 As Label
    Friend WithEvents _addressGroup As GroupBox
    Friend WithEvents _gstinTextBox As TextBox
    Friend WithEvents _gstinLabel As Label
    Friend WithEvents _label16 As Label
    Friend WithEvents _panTextBox As TextBox
    Friend WithEvents _quotationButton As Button
    Friend WithEvents _signatureLabel As Label
    ''' <summary>
    ''' Holds text, so the limit has to be parsed; under a culture with comma grouping
    ''' Decimal.TryParse reads "1,000.50" as 1000.5, while an empty or non-numeric entry makes it
    ''' return False rather than throw.
    ''' </summary>
    Friend WithEvents _creditLimitTextBox As TextBox
    Friend WithEvents _creditLimitLabel As Label
    ''' <summary>
    ''' Windows Forms makes radio buttons exclusive by shared parent, so this yes/no pair stays
    ''' exclusive only while both sit in the same container; if neither has been checked, both read
    ''' False.
    ''' </summary>
    Friend WithEvents _creditNoRadioButton As RadioButton
    Friend WithEvents _creditYesRadioButton As RadioButton
    Friend WithEvents _stateComboBox As ComboBox
    Friend WithEvents _stateErrorPicture As PictureBox
    Friend WithEvents _uploadButton As Button
    Friend WithEvents _performaInvoicesTab As TabPage
    Friend WithEvents _quotationSearchButton As Button
    Friend WithEvents _quotationGroupBox As GroupBox
    Friend WithEvents _quotationToPicker As DateTimePicker
    Friend WithEvents _label19 As Label
    Friend WithEvents _label20 As Label
    Friend WithEvents _quotationFromPicker As DateTimePicker
    Friend WithEvents _pictureBox2 As PictureBox
    Friend WithEvents _noPaymentHistoryImage As PictureBox
    Friend WithEvents _quotationGrid As DataGridView
    Friend WithEvents _headerPicture As PictureBox
    Friend WithEvents _noQuotationsImage As PictureBox
    Friend WithEvents _performaSearchButton As Button
    Friend WithEvents _performaGroup As GroupBox
    Friend WithEvents _performaPicture As PictureBox
    Friend WithEvents _noPerformaImage As PictureBox
    Friend WithEvents _performaGrid As DataGridView
    Friend WithEvents _performaToPicker As DateTimePicker
    Friend WithEvents _label21 As Label
    Friend WithEvents _label22 As Label
    Friend WithEvents _performaFromPicker As DateTimePicker
    Friend WithEvents _groupBox25 As GroupBox
    Friend WithEvents _chequeMandatoryLabel As Label
    Friend WithEvents _footerLabel As Label
    Friend WithEvents _alertHeaderLabel As Label
    Friend WithEvents _alertNoteLabel As Label
    Friend WithEvents _alertAmountBox As TextBox
    Friend WithEvents _alertPayTypeCombo As ComboBox
    Friend WithEvents _alertAmountCaption As Label
    Friend WithEvents _alertDateCaption As Label
    Friend WithEvents _alertChequeCaption As Label
    Friend WithEvents _alertStatusCaption As Label
    Friend WithEvents _alertChequeNoBox As TextBox
    Friend WithEvents _alertAmountErrorIcon As PictureBox
    Friend WithEvents _alertDatePicker As DateTimePicker
    ''' <summary>
    ''' Checked is also True in the Indeterminate state when ThreeState is on, so telling that state
    ''' apart needs CheckState.
    ''' </summary>
    Friend WithEvents _alertSendSmsCheck As CheckBox
    Friend WithEvents _alertChequeErrorIcon As PictureBox
    Friend WithEvents _alertDetailsGroup As GroupBox
    Friend WithEvents _alertSaveButton As Button
    Friend WithEvents _alertScheduleGroup As GroupBox
    ''' <summary>
    ''' These four options exclude each other only because they share a parent container; with
    ''' AutoCheck on, checking one clears the others and raises CheckedChanged on both the newly
    ''' checked and the cleared button.
    ''' </summary>
    Friend WithEvents _alertOptionRadioNine As RadioButton
    Friend WithEvents _alertOptionRadioTen As RadioButton
    Friend WithEvents _alertOptionRadioEleven As RadioButton
    Friend WithEvents _alertOptionRadioTwelve As RadioButton
    Friend WithEvents _alertGrid As DataGridView
    Friend WithEvents _noAlertImage As PictureBox
    Friend WithEvents _alertContextMenu As ContextMenuStrip
    Friend WithEvents _alertMenuItem As ToolStripMenuItem
    Friend WithEvents _workoutDeleteMenuItem As ToolStripMenuItem
    Friend WithEvents _printInvoiceMenuItem As ToolStripMenuItem
    Friend WithEvents _deleteInvoiceMenuItem As ToolStripMenuItem
    Friend WithEvents _performaContextMenu As ContextMenuStrip
    Friend WithEvents _performaViewMenuItem As ToolStripMenuItem
    Friend WithEvents _performaPrintMenuItem As ToolStripMenuItem
    Friend WithEvents _performaOptionsMenuItem As ToolStripMenuItem
    Friend WithEvents _quotContextMenu As ContextMenuStrip
    Friend WithEvents _quotViewMenuItem As ToolStripMenuItem
    Friend WithEvents _printQuotationMenuItem As ToolStripMenuItem
    Friend WithEvents _quotOptionsMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' A LinkLabel reports clicks through LinkClicked rather than Click, and its link is drawn as
    ''' visited only when code sets LinkVisited.
    ''' </summary>
    Friend WithEvents _exportPayHistoryLink As LinkLabel
    Friend WithEvents _exportInvoiceLink As LinkLabel
    Friend WithEvents _exportPerformaLink As LinkLabel
    Friend WithEvents _exportQuotLink As LinkLabel
    Friend WithEvents _exportAlertLink As LinkLabel
    Friend WithEvents _label24 As Label
    Friend WithEvents _phoneBox As TextBox
    Friend WithEvents _label25 As Label
    Friend WithEvents _statusLabel As Label
    Friend WithEvents _accountSearchButton As Button
    Friend WithEvents _accountToPicker As DateTimePicker
    Friend WithEvents _accountToCaption As Label
    Friend WithEvents _accountFromCaption As Label
    Friend WithEvents _accountFromPicker As DateTimePicker
    Friend WithEvents _exportAccountHistoryLink As LinkLabel
    ''' <summary>
    ''' A DateTimePicker cannot be blank, since Value is always some date, so a birth date that was
    ''' never given has to be told apart by something other than the picker's value.
    ''' </summary>
    Friend WithEvents _dobPicker As DateTimePicker
    Friend WithEvents _dobGroup As GroupBox
    Friend WithEvents _dobCaption As Label
    Friend WithEvents _dobAgeCaption As Label
    Friend WithEvents _groupBox6 As GroupBox
    Friend WithEvents _signCaption As Label
    Friend WithEvents _creditRadio As RadioButton
    Friend WithEvents _debitRadio As RadioButton
    Friend WithEvents _openingBalanceBox As TextBox
    Friend WithEvents _label29 As Label
    Friend WithEvents _label30 As Label
    ''' <summary>
    ''' The anniversary picker has the same limit: it always reports a date, whether or not one was
    ''' meant to be stored.
    ''' </summary>
    Friend WithEvents _anniversaryCheckBox As CheckBox
    Friend WithEvents _anniversaryPicker As DateTimePicker
    Friend WithEvents _dobCheckBox As CheckBox
    Friend WithEvents _priceCategoryComboBox As ComboBox
    Friend WithEvents _priceCategoryLabel As Label
    ''' <summary>
    ''' A text box column fills its cells from the data column named in DataPropertyName; a name
    ''' that matches no column leaves the cells empty without raising an error, and number or date
    ''' display comes from DefaultCellStyle.Format.
    ''' </summary>
    Friend WithEvents _tranDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents _rNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents _amountColumn As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents _serialColumn As DataGridViewTextBoxColumn
    Friend WithEvents _invTypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents _invNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _tDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents _subTotalAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents _totalAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents _remarkColumn As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents _serialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _typeColumn As DataGridViewTextBoxColumn
    Friend WithEvents _quotationNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _qDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents _subTotalColumn As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The tax amount columns format numbers only for display; the cell's Value keeps its source
    ''' type, so totals have to be summed from Value rather than FormattedValue.
    ''' </summary>
    Friend WithEvents _cgstAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents _sgstAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents _igstAmountColumn As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents _validTillColumn As DataGridViewTextBoxColumn
    Friend WithEvents _slNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _alertDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents _amtColumn As DataGridViewTextBoxColumn
    Friend WithEvents _payTypeColumn As DataGridViewTextBoxColumn
    Friend WithEvents _chequeNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _sendSmsColumn As DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents _descriptionColumn As DataGridViewTextBoxColumn
    Friend WithEvents _crColumn As DataGridViewTextBoxColumn
    Friend WithEvents _debitColumn As DataGridViewTextBoxColumn
    Friend WithEvents _balanceColumn As DataGridViewTextBoxColumn
    Friend WithEvents _gstVerifiedImage As PictureBox
    Friend WithEvents _gstTypeComboBox As ComboBox
    Friend WithEvents _gstTypeLabel As Label
    Friend WithEvents _tradeNameTextBox As TextBox
    Friend WithEvents _label11 As Label
    ''' <summary>
    ''' An animated image in a PictureBox advances only when the UI thread is free to repaint, so it
    ''' keeps moving while the lookup runs on the worker but would stop if that work ran on the UI
    ''' thread.
    ''' </summary>
    Friend WithEvents _gstDataLoadingPictureBox As PictureBox
    ''' <summary>
    ''' The account loader's threading rule applies here too. The lookup runs off the UI thread, and
    ''' only the completion handler may update the GST fields or the loading image.
    ''' </summary>
    Friend WithEvents _gstLoadWorker As System.ComponentModel.BackgroundWorker
#End If

    ''' <summary>
    ''' The capture device raises its frame events on its own thread, so a handler that shows a
    ''' frame must marshal to the UI thread before touching a control.
    ''' </summary>
    Private _captureDevice As VideoCaptureDevice
    ''' <summary>
    ''' Starts at zero, which is also the first position in a device list, so a zero value cannot
    ''' tell a chosen first camera from no choice at all; with no camera attached a device list is
    ''' empty and index zero is out of range.
    ''' </summary>
    Private _selectedDevice As Integer
    ''' <summary>
    ''' Friend lets other types in the assembly set this before the form loads; it starts as
    ''' Nothing, so calling a String method on it before assignment throws NullReferenceException.
    ''' </summary>
    Friend _clientReference As String
    ''' <summary>
    ''' The As clause covers the whole list, so both variables are Date. Until assigned they hold
    ''' Date.MinValue rather than Nothing, so an unset range cannot be found with a null test.
    ''' </summary>
    Private _fromDate, _toDate As Date
    ''' <summary>
    ''' Starts False; as a Friend field it can be set by a caller in the assembly before the form is
    ''' shown.
    ''' </summary>
    Friend _isEditMode As Boolean
    ''' <summary>
    ''' Nothing until assigned, so reading Rows on it first throws; keeping the table in a field
    ''' lets its rows outlive the method that filled them.
    ''' </summary>
    Private _paymentTable As DataTable
    ''' <summary>
    ''' Starts as Nothing like the payment table; the PascalCase name does not make it a property,
    ''' as it is still a private field.
    ''' </summary>
    Private QuotationsTable As DataTable
    ''' <summary>
    ''' A DataTable is not safe for a write on one thread while another thread reads it, so a worker
    ''' filling this table while a grid bound to it repaints can give corrupt reads.
    ''' </summary>
    Private _ledgerTable As DataTable
    Private AlertsTable As DataTable
    Private _invoiceListTable As DataTable
    ''' <summary>
    ''' The array is Nothing until assigned. Indexing it or reading its Length before then throws.
    ''' </summary>
    Private _gstTypes() As String
End Class
