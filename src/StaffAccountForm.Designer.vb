<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StaffAccountForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents DetailsGroupBox As GroupBox
    Friend WithEvents StaffIdTextBox As TextBox
    Friend WithEvents StaffNameTextBox As TextBox
    Friend WithEvents DesignationComboBox As ComboBox
    Friend WithEvents DepartmentComboBox As ComboBox
    Friend WithEvents ContactNoTextBox As TextBox
    Friend WithEvents EmailTextBox As TextBox
    Friend WithEvents AddressTextBox As TextBox
    Friend WithEvents BiometricIdTextBox As TextBox
    Friend WithEvents BirthDatePicker As DateTimePicker
    Friend WithEvents AnniversaryDatePicker As DateTimePicker
    Friend WithEvents SalesCommissionCheckBox As CheckBox
    Friend WithEvents StatusLabel As Label
    Friend WithEvents SalaryGroupBox As GroupBox
    Friend WithEvents BankNameTextBox As TextBox
    Friend WithEvents BankAccountTextBox As TextBox
    Friend WithEvents IfscTextBox As TextBox
    Friend WithEvents CommissionTypeComboBox As ComboBox
    Friend WithEvents CommissionTextBox As TextBox
    Friend WithEvents CommissionFromPicker As DateTimePicker
    Friend WithEvents SaveButton As Button
    Friend WithEvents PaymentButton As Button
    Friend WithEvents AdjustmentButton As Button
    Friend WithEvents BiometricButton As Button
    Friend WithEvents BalanceLabel As Label
    Friend WithEvents StatementGrid As DataGridView

    ''' <summary>
    ''' The details and the salary setup side by side at the top, the buttons and the balance
    ''' below them, and the statement filling the rest.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        DetailsGroupBox = New GroupBox With {.Name = "DetailsGroupBox", .Text = "Staff Details"}
        StaffIdTextBox = New TextBox With {.Name = "StaffIdTextBox", .MaxLength = 100}
        StaffNameTextBox = New TextBox With {.Name = "StaffNameTextBox", .MaxLength = 100}
        DesignationComboBox = New ComboBox With {.Name = "DesignationComboBox"}
        DepartmentComboBox = New ComboBox With {.Name = "DepartmentComboBox"}
        ContactNoTextBox = New TextBox With {.Name = "ContactNoTextBox", .MaxLength = 100}
        EmailTextBox = New TextBox With {.Name = "EmailTextBox", .MaxLength = 100}
        AddressTextBox = New TextBox With {.Name = "AddressTextBox", .MaxLength = 1000, .Multiline = True, .Height = 50}
        BiometricIdTextBox = New TextBox With {.Name = "BiometricIdTextBox", .MaxLength = 100}
        BirthDatePicker = New DateTimePicker With {.Name = "BirthDatePicker", .Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Checked = False}
        AnniversaryDatePicker = New DateTimePicker With {.Name = "AnniversaryDatePicker", .Format = DateTimePickerFormat.Short, .ShowCheckBox = True, .Checked = False}
        SalesCommissionCheckBox = New CheckBox With {.Name = "SalesCommissionCheckBox", .Text = "Sales commission applicable"}
        StatusLabel = New Label With {.Name = "StatusLabel", .Text = "ACTIVE"}
        SalaryGroupBox = New GroupBox With {.Name = "SalaryGroupBox", .Text = "Salary Setup"}
        BankNameTextBox = New TextBox With {.Name = "BankNameTextBox", .MaxLength = 100}
        BankAccountTextBox = New TextBox With {.Name = "BankAccountTextBox", .MaxLength = 100}
        IfscTextBox = New TextBox With {.Name = "IfscTextBox", .MaxLength = 100}
        CommissionTypeComboBox = New ComboBox With {.Name = "CommissionTypeComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        CommissionTypeComboBox.Items.AddRange(New Object() {"", "Percentage Basis"})
        CommissionTextBox = New TextBox With {.Name = "CommissionTextBox", .MaxLength = 10}
        CommissionFromPicker = New DateTimePicker With {.Name = "CommissionFromPicker", .Format = DateTimePickerFormat.Short}
        SaveButton = New Button With {.Name = "SaveButton", .Text = "Save"}
        PaymentButton = New Button With {.Name = "PaymentButton", .Text = "Payments"}
        AdjustmentButton = New Button With {.Name = "AdjustmentButton", .Text = "Adjustments"}
        BiometricButton = New Button With {.Name = "BiometricButton", .Text = "Biometric"}
        BalanceLabel = New Label With {.Name = "BalanceLabel", .Text = "A/c Balance :"}
        StatementGrid = New DataGridView With {.Name = "StatementGrid", .Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .RowHeadersVisible = False}

        SuspendLayout()
        LayoutColumn(DetailsGroupBox, Captioned("Staff ID *", StaffIdTextBox), Captioned("Name *", StaffNameTextBox),
            Captioned("Designation", DesignationComboBox), Captioned("Department", DepartmentComboBox),
            Captioned("Contact No.", ContactNoTextBox), Captioned("E-mail", EmailTextBox), Captioned("Address", AddressTextBox),
            Captioned("Biometric ID", BiometricIdTextBox), Captioned("Date of Birth", BirthDatePicker),
            Captioned("Anniversary", AnniversaryDatePicker), SalesCommissionCheckBox, Captioned("Status", StatusLabel))
        LayoutColumn(SalaryGroupBox, Captioned("Bank Name", BankNameTextBox), Captioned("Bank A/c No.", BankAccountTextBox),
            Captioned("IFSC", IfscTextBox), Captioned("Commission Type", CommissionTypeComboBox),
            Captioned("Commission %", CommissionTextBox), Captioned("Commission From", CommissionFromPicker))
        Controls.Add(StatementGrid)
        LayoutBar(Me, SaveButton, PaymentButton, AdjustmentButton, BiometricButton, BalanceLabel)
        LayoutBar(Me, DetailsGroupBox, SalaryGroupBox)
        ClientSize = New Size(900, 700)
        KeyPreview = True
        Name = "StaffAccountForm"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Staff Account"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    ''' <summary>A box after a label of fixed width with its caption.</summary>
    Private Function Captioned(ByVal caption As String, ByVal input As Control) As FlowLayoutPanel
        If Not TypeOf input Is Label Then input.Width = 220
        Dim line As FlowLayoutPanel = LayoutRow(input)
        Dim captionLabel As New Label With {.Text = caption, .Width = 120}
        line.Controls.Add(captionLabel)
        line.Controls.SetChildIndex(captionLabel, 0)
        Return line
    End Function

End Class
