' Loads customer rows from an .xlsx worksheet into an in-memory table, checks every row against
' required-field, length, numeric, date and flag rules, and then writes the rows into the client
' and account registers. Reading and validation run on LoadGridWorker, which fills p_dtExcelData
' while LoadTimer shows the running counters. When that worker completes, the grid is bound to the
' table and rows are colored by their RowValid flag. ImportWorker then walks the same table and,
' in one transaction per row, skips, updates or inserts the client matched by mobile number, and
' records or clears its opening-balance entry. The workers, timers and completion handlers all
' share the counters and the table, and FormClosing postpones closing until a running worker has
' completed.
Imports System.IO
Imports System.Data.SqlServerCe
Imports OfficeOpenXml

Public Class ImportCustomersForm
    ''' <summary>
    ''' The connection string is read once, when the form is created; the single connection below is
    ''' opened and closed again for each imported row.
    ''' </summary>
    Dim p_con As String = BillingData.GetConnectionString()
    Dim p_Conn As New SqlCeConnection(p_con)
    ''' <summary>
    ''' This one table is shared by reading, validation, grid display and import. Its columns are
    ''' created once in Load, and each preview clears only its rows.
    ''' </summary>
    Dim p_dtExcelData As New DataTable
    ''' <summary>
    ''' Set by FormClosing when a worker is busy; the completion handlers check it to close the form
    ''' instead of updating the screen.
    ''' </summary>
    Dim p_bClosing As Boolean = False
    ''' <summary>
    ''' Set by validatedata and reset before each preview; the Invalid count decides whether the
    ''' import options are offered.
    ''' </summary>
    Dim p_intRecordsInvalid As Integer = 0
    Dim p_intRecordsValid As Integer = 0
    ''' <summary>
    ''' Skipped, added and updated are increased only by the import worker and are not reset
    ''' anywhere in this form.
    ''' </summary>
    Dim p_intRecordsSkipped As Integer = 0
    Dim p_intRecordsAdded As Integer = 0
    Dim p_intRecordsUpdated As Integer = 0
    Dim p_intRecordsErrors As Integer = 0
    ''' <summary>
    ''' Accumulated validation messages, one line per failed check, with a dashed separator line
    ''' placed after each invalid row that is followed by another row.
    ''' </summary>
    Dim p_strAllErrors As String = String.Empty
    ''' <summary>
    ''' Written by the import worker for each row and read by StatusTimer, which copies it to the
    ''' status label.
    ''' </summary>
    Dim p_strStatus As String = "Analyzing data . . ."
    Dim p_strFilePath As String = String.Empty
    ''' <summary>
    ''' Holds "IGNORE" or "UPDATE" from the radio buttons. If neither is checked it stays empty, and
    ''' because only "IGNORE" causes a skip, existing clients are then updated.
    ''' </summary>
    Dim p_strIgnoreOrUpdate As String = String.Empty

    ''' <summary>
    ''' The table columns must exist before any preview, so they are created here, once.
    ''' </summary>
    Private Sub ImportCustomersForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        Me.NoRecordsImage.Visible = True
        Me.PreviewGrid.Visible = False
        Me.PreviewGrid.RowTemplate.Height = 30
        ' Runs once only: adding the same column names a second time would raise a duplicate-name
        ' error from the DataTable.
        intiExcelData()
        ' With column generation off, the grid does not add columns from the table's schema, so it
        ' shows only the columns defined on it at design time.
        Me.PreviewGrid.AutoGenerateColumns = False
    End Sub
    ''' <summary>
    ''' Column order matters because ReadWorksheetRows writes by position: sheet column 1 goes to
    ''' FullName and sheet column 18 to CreditLimit. RowValid is the 19th column and is never filled
    ''' from the sheet; it stays DBNull until validation sets it to "N".
    ''' </summary>
    Private Sub intiExcelData()
        'PREPARE THE TABLE STRUCTURE FOR READING DATA FROM EXCEL
        'HENCE ADD ALL COLUMN
        p_dtExcelData.Columns.Add("FullName", GetType(String))
        ' Every column is typed String, so cells arrive as their displayed text and all numeric
        ' and date checks work on that text.
        p_dtExcelData.Columns.Add("Address", GetType(String))
        p_dtExcelData.Columns.Add("City", GetType(String))
        p_dtExcelData.Columns.Add("State", GetType(String))
        p_dtExcelData.Columns.Add("Country", GetType(String))
        p_dtExcelData.Columns.Add("PIN", GetType(String))
        p_dtExcelData.Columns.Add("EmailId", GetType(String))
        p_dtExcelData.Columns.Add("PhoneNo", GetType(String))
        p_dtExcelData.Columns.Add("MobileNo", GetType(String))
        p_dtExcelData.Columns.Add("PAN", GetType(String))
        p_dtExcelData.Columns.Add("GSTIN", GetType(String))
        p_dtExcelData.Columns.Add("DocType", GetType(String))
        p_dtExcelData.Columns.Add("DocNo", GetType(String))
        p_dtExcelData.Columns.Add("DoB", GetType(String))
        p_dtExcelData.Columns.Add("AnnivDate", GetType(String))
        p_dtExcelData.Columns.Add("OpeningBalance", GetType(String))
        p_dtExcelData.Columns.Add("CreditAllowed", GetType(String))
        p_dtExcelData.Columns.Add("CreditLimit", GetType(String))
        p_dtExcelData.Columns.Add("RowValid", GetType(String))
    End Sub
    ''' <summary>
    ''' Opens the file, loads it into an EPPlus package and passes the worksheet at index 1 to
    ''' ReadWorksheetRows. Any error is shown in a message box, and rows added before the error stay
    ''' in the table.
    ''' </summary>
    Private Sub readExcelData(loc_strFilePath As String)
        'READ DATA FROM EXCEL FILE SELECTED
        Try
            Using p_pkg As New ExcelPackage
                Dim p_wks As ExcelWorksheet
                ' The file stream is closed as soon as Load returns, and the package keeps the
                ' workbook contents in memory for the row reading that follows.
                Using p_stream As FileStream = File.OpenRead(loc_strFilePath)
                    p_pkg.Load(p_stream)
                End Using
                p_wks = p_pkg.Workbook.Worksheets(1)
                ReadWorksheetRows(p_wks)
            End Using
        Catch ex As Exception
            MessageBox.Show("Could not read data. Error : " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Appends one table row for each sheet row, from row 2 (or row 1 when hasHeader is False) down
    ''' to the last used row, reading the fixed 18 columns. It returns the shared table, which the
    ''' caller does not use, and it appends without clearing, so the caller clears the table
    ''' beforehand.
    ''' </summary>
    Public Function ReadWorksheetRows(sheet As ExcelWorksheet, Optional hasHeader As Boolean = True) As DataTable
        ' Matches the 18 data columns created in intiExcelData; RowValid is excluded.
        Dim noOfCol As Integer = 18
        Dim noOfRow As Integer = sheet.Dimension.End.Row
        Dim startRow As Integer = If(hasHeader, 2, 1)
        For rowNum As Integer = startRow To noOfRow
            ' The range covers columns 1 to 18 of this one row. Enumerating an EPPlus range visits
            ' only cells that exist, so an untouched cell leaves its table column DBNull.
            Dim wsRow As ExcelRange = sheet.Cells(rowNum, 1, rowNum, noOfCol)
            Dim p_datarow As DataRow = p_dtExcelData.NewRow

            For Each colCell As Object In wsRow
                ' Sheet columns are numbered from 1 and table columns from 0, so a cell in column
                ' 3 (C) is stored at index 2, City. Text is the cell's formatted display text, so
                ' a date cell shown in any format other than dd/MM/yyyy later fails the date
                ' check.
                p_datarow.Item(colCell.Start.Column - 1) = colCell.Text
            Next
            ' A row is added even when all of its cells are blank, so blank rows inside the used
            ' range are counted and validated as well.
            p_dtExcelData.Rows.Add(p_datarow)
        Next
        Return p_dtExcelData
    End Function

    ''' <summary>
    ''' Copies the template workbook kept beside the executable to a path the user chooses.
    ''' </summary>
    Private Sub DownloadSampleLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles DownloadSampleLink.LinkClicked
        Const p_sample As String = "clienttemplate.xlsx"
        Dim p_strSourceFile As String = My.Application.Info.DirectoryPath & "\" & p_sample
        If Not File.Exists(p_strSourceFile) Then
            MessageBox.Show("Sample Template File Not Available!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim p_dlgSave As New SaveFileDialog
        p_dlgSave.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
        p_dlgSave.FilterIndex = 1

        If p_dlgSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The third argument True overwrites any file already at the chosen path.
            File.Copy(p_strSourceFile, p_dlgSave.FileName, True)
            MessageBox.Show("Customer Template File Downloaded Successfully!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Puts the chosen path into the text box only; nothing is read until the preview button is
    ''' pressed.
    ''' </summary>
    Private Sub BrowseLabel_Click(sender As Object, e As EventArgs) Handles BrowseLabel.Click
        Dim p_DlgOpen As New OpenFileDialog()
        Dim strPath As String = String.Empty
        p_DlgOpen.Title = "Locate Customer Template File"
        p_DlgOpen.InitialDirectory = "C:\"
        p_DlgOpen.Filter = "Excel Files (*.xlsx)|*.xlsx"
        p_DlgOpen.FilterIndex = 2
        p_DlgOpen.RestoreDirectory = True
        If p_DlgOpen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FilePathTextBox.Text = p_DlgOpen.FileName
        End If
    End Sub

    Private Sub ShowPreviewButton_Click(sender As Object, e As EventArgs) Handles ShowPreviewButton.Click
        'If no file choosen then show error and exit
        If Trim(FilePathTextBox.Text) = "" Then
            MessageBox.Show("Please enter or select valid data file!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The path is copied to a field because the background worker reads it from there and not
        ' from the text box.
        p_strFilePath = Trim(FilePathTextBox.Text)

        ' Only one load may run at a time, because the worker refills the shared table.
        If Not Me.LoadGridWorker.IsBusy Then
            'load data in excel
            p_intRecordsInvalid = 0
            p_intRecordsValid = 0
            p_strAllErrors = String.Empty

            ' The grid is unbound while the worker fills the table; RunWorkerCompleted binds it again.
            Me.PreviewGrid.DataSource = Nothing
            'CLEAR THE STORED DATA TABLE TO LOAD DATA IN GRID
            p_dtExcelData.Clear()

            Me.LoadingImage.Visible = True
            Me.NoRecordsImage.Visible = False
            Me.PreviewGrid.Visible = False

            'Start loading in grid
            Me.LoadGridWorker.RunWorkerAsync()
            ' While the worker runs, the timer polls the counters it updates and shows them.
            Me.LoadTimer.Enabled = True
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub


    ''' <summary>
    ''' Runs on a background thread. Validation must follow reading, because it walks the rows that
    ''' reading has just added to the table.
    ''' </summary>
    Private Sub LoadGridWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadGridWorker.DoWork
        'CALL FUNCTION TO LOAD DATA FROM EXCEL TO GRID
        readExcelData(p_strFilePath)

        'call function to check validation of data 
        validatedata()

    End Sub
    ''' <summary>
    ''' In the normal case this shows the final counts, makes the import options visible only for
    ''' fully valid data, and binds the filled table to the grid.
    ''' </summary>
    Private Sub LoadGridWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadGridWorker.RunWorkerCompleted
        If p_bClosing Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            ' The flag is cleared so that a later close of the same form is not treated as a
            ' pending close.
            p_bClosing = False
        Else
            Me.LoadTimer.Enabled = False
            Me.LoadingImage.Visible = False

            Me.InvalidRecordsLabel.Text = "Invalid : " & p_intRecordsInvalid
            Me.ValidRecordsLabel.Text = "Valid : " & p_intRecordsValid
            Me.RecordsFoundLabel.Text = "Record(s) Found: " & p_dtExcelData.Rows.Count
            ' The integer row count is converted to text implicitly when assigned.
            Me.TotalCountLabel.Text = p_dtExcelData.Rows.Count

            ' Any invalid row hides the import options, so the import button is reachable from
            ' this screen only when every row has passed.
            If p_intRecordsInvalid = 0 Then
                Me.ImportOptionsGroupBox.Visible = True
                Me.ErrorsLabel.Visible = False
            Else
                Me.ImportOptionsGroupBox.Visible = False
                Me.ErrorsLabel.Visible = True
            End If

            ' This check runs after the previous one and overrides it: with 0 rows and 0 invalid,
            ' the options are first shown and then hidden again.
            If p_dtExcelData.Rows.Count <= 0 Then
                Me.NoRecordsImage.Visible = True
                Me.PreviewGrid.Visible = False
                Me.ImportOptionsGroupBox.Visible = False
            Else
                Me.NoRecordsImage.Visible = False
                Me.PreviewGrid.Visible = True
            End If

            ' The grid is bound only now, after the worker has finished writing to the table.
            Me.PreviewGrid.DataSource = p_dtExcelData
            Me.PreviewGrid.ClearSelection()
            Me.PreviewGrid.PerformLayout()
        End If
    End Sub
    ''' <summary>
    ''' Reads counters that the load worker is still changing, so the labels show progress rather
    ''' than final values.
    ''' </summary>
    Private Sub LoadTimer_Tick(sender As Object, e As EventArgs) Handles LoadTimer.Tick
        Me.InvalidRecordsLabel.Text = "Invalid : " & p_intRecordsInvalid
        Me.ValidRecordsLabel.Text = "Valid : " & p_intRecordsValid
        Me.RecordsFoundLabel.Text = "Record(s) Found: " & p_dtExcelData.Rows.Count

        Me.InvalidRecordsLabel.Refresh()
        Me.ValidRecordsLabel.Refresh()
    End Sub

    ''' <summary>
    ''' Walks the rows in order, with loc_counter as the row index. Every check runs on every row,
    ''' so one row can produce several messages. A failed check sets RowValid to "N" and appends a
    ''' message whose row number is the index plus 2, matching the sheet row below the header, so
    ''' index 0 is reported as "Row Number 2". Valid rows keep RowValid as DBNull.
    ''' </summary>
    Private Sub validatedata()
        'FUNCTION IS USED TO VALIDATE DATA FROM EXCEL FILE AS PER PREDEFINED CRITERIA
        Dim loc_counter As Integer = 0            'TO KEEP COUNT OF NUMBER OF RECORDS PROCESSED

        ' Carries the previous row's result into the next iteration, where it decides whether to
        ' write the separator; the last invalid row therefore gets no separator after it.
        Dim boolRowValid As Boolean = True
        For Each p_dataRow As DataRow In p_dtExcelData.Rows
            If Not boolRowValid Then
                p_strAllErrors = p_strAllErrors & "--------------------------------------------------" & Environment.NewLine
            End If
            boolRowValid = True


            'Check value of Full Name column
            If (IsDBNull(p_dataRow("FullName"))) OrElse (p_dataRow("FullName").ToString() = "") Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : FULL NAME column is mandatory" & Environment.NewLine
            ElseIf p_dataRow("FullName").ToString().Count > 50 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in FULL NAME column is 50" & Environment.NewLine
            End If

            'Check value of Address column
            If (IsDBNull(p_dataRow("Address"))) OrElse (p_dataRow("Address").ToString() = "") Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : ADDRESS column is mandatory" & Environment.NewLine
            ElseIf p_dataRow("Address").ToString().Count > 200 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in ADDRESS column is 200" & Environment.NewLine
            End If

            'Check value of City column
            If (IsDBNull(p_dataRow("City"))) OrElse (p_dataRow("City").ToString() = "") Then
            ElseIf p_dataRow("City").ToString().Count > 50 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in CITY column is 50" & Environment.NewLine
            End If

            'Check value of State column
            If (IsDBNull(p_dataRow("State"))) OrElse (p_dataRow("State").ToString() = "") Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : STATE column is mandatory" & Environment.NewLine
            ElseIf p_dataRow("State").ToString().Count > 50 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in STATE column is 50" & Environment.NewLine
            End If

            'Check value of Country column
            If (IsDBNull(p_dataRow("Country"))) OrElse (p_dataRow("Country").ToString() = "") Then
            ElseIf p_dataRow("Country").ToString().Count > 50 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in COUNTRY column is 50" & Environment.NewLine
            End If

            'Check value of PIN column
            If Not p_dataRow("PIN").ToString() = "" Then
                If p_dataRow("PIN").ToString().Count <= 6 Then
                    If Not IsNumeric(p_dataRow("PIN").ToString()) Then
                        boolRowValid = False
                        p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                        p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Value of PIN column must be numeric" & Environment.NewLine
                    End If
                Else
                    boolRowValid = False
                    p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                    p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in PIN column is 6" & Environment.NewLine
                End If
            End If

            'Check value of Email Id column
            If (IsDBNull(p_dataRow("EmailId"))) OrElse (p_dataRow("EmailId").ToString() = "") Then
            ElseIf p_dataRow("EmailId").ToString().Count > 50 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in EMAIL ID column is 50" & Environment.NewLine
            End If

            'Check value of PhoneNo column
            If Not p_dataRow("PhoneNo").ToString() = "" Then
                If p_dataRow("PhoneNo").ToString().Count <= 12 Then
                    If Not IsNumeric(p_dataRow("PhoneNo").ToString()) Then
                        boolRowValid = False
                        p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                        p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Value of PHONE NO column must be numeric" & Environment.NewLine
                    End If
                Else
                    boolRowValid = False
                    p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                    p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in PHONE NO column is 12" & Environment.NewLine
                End If
            End If

            'Check value of Mobile No column
            If Not p_dataRow("MobileNo").ToString() = "" Then
                If p_dataRow("MobileNo").ToString().Count = 10 Then
                    If Not IsNumeric(p_dataRow("MobileNo").ToString()) Then
                        boolRowValid = False
                        p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                        p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Value of MOBILE NO column must be numeric" & Environment.NewLine
                    Else
                        ' The count in the file is taken only when IsMobileNoUnique returns False.
                        ' For example, a number that appears twice in the file but for which
                        ' IsMobileNoUnique returns True raises no error here.
                        If Not DatabaseChecks.IsMobileNoUnique(p_dataRow("MobileNo").ToString(), "CLIENT", "SAVE", "") Then
                            ' The count includes the current row, so a result above 1 means at
                            ' least one other row carries the same number.
                            If CountMobileOccurrences(p_dataRow("MobileNo").ToString()) > 1 Then
                                boolRowValid = False
                                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Value of MOBILE NO column exist more than once in import data" & Environment.NewLine
                            End If
                        End If
                    End If
                Else
                    boolRowValid = False
                    p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                    p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Length of MOBILE NO column must be 10 characters long" & Environment.NewLine
                End If
            Else
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : MOBILE NO column is mandatory" & Environment.NewLine
            End If

            'Check value of PAN column
            If (IsDBNull(p_dataRow("PAN"))) OrElse (p_dataRow("PAN").ToString() = "") Then
            ElseIf p_dataRow("PAN").ToString().Count > 10 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in PAN NO column is 10" & Environment.NewLine
            End If

            'Check value of GSTIN column
            If (IsDBNull(p_dataRow("GSTIN"))) OrElse (p_dataRow("GSTIN").ToString() = "") Then
            ElseIf p_dataRow("GSTIN").ToString().Count > 15 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in GSTIN NO column is 15" & Environment.NewLine
            End If

            'Check value of Document Type column
            If (IsDBNull(p_dataRow("DocType"))) OrElse (p_dataRow("DocType").ToString() = "") Then
            ElseIf p_dataRow("DocType").ToString().Count > 50 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in DOCUMENT TYPE column is 50" & Environment.NewLine
            End If

            'Check value of DOCUMENT NO column
            If (IsDBNull(p_dataRow("DocNo"))) OrElse (p_dataRow("DocNo").ToString() = "") Then
            ElseIf p_dataRow("DocNo").ToString().Count > 20 Then
                boolRowValid = False
                p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in DOCUMENT NO column is 20" & Environment.NewLine
            End If

            'Check value of DATE OF BIRTH column
            If (IsDBNull(p_dataRow("DoB"))) OrElse (p_dataRow("DoB").ToString() = "") Then
            Else
                Try
                    Dim mydate As DateTime  'Not to be used, just formality to use TryParseExact
                    ' The exact pattern needs two-digit day and month and a four-digit year:
                    ' "05/03/1990" passes and "5/3/1990" fails. The en-US culture uses "/" as its
                    ' date separator, the same separator the import uses when it parses this value
                    ' with the invariant culture.
                    If Not DateTime.TryParseExact(p_dataRow("DoB").ToString(), "dd/MM/yyyy", (New System.Globalization.CultureInfo("en-US")), Globalization.DateTimeStyles.None, mydate) Then
                        boolRowValid = False
                        p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                        p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Invalid data in DATE OF BITH column. Must be in dd/mm/yyyy format" & Environment.NewLine
                    End If
                Catch ex As Exception
                    boolRowValid = False
                    p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                    p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Invalid data in DATE OF BITH column. Must be in dd/mm/yyyy format" & Environment.NewLine
                End Try
            End If

            'Check value of ANNIVERSARY DATE column
            If (IsDBNull(p_dataRow("AnnivDate"))) OrElse (p_dataRow("AnnivDate").ToString() = "") Then
            Else
                Try
                    Dim mydate As DateTime  'Not to be used, just formality to use TryParseExact
                    ' Same dd/MM/yyyy rule as the date of birth, applied to the anniversary date.
                    If Not DateTime.TryParseExact(p_dataRow("AnnivDate").ToString(), "dd/MM/yyyy", (New System.Globalization.CultureInfo("en-US")), Globalization.DateTimeStyles.None, mydate) Then
                        boolRowValid = False
                        p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                        p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Invalid data in ANNIVERSARY DATE column. Must be in dd/mm/yyyy format" & Environment.NewLine
                    End If
                Catch ex As Exception
                    boolRowValid = False
                    p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                    p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Invalid data in ANNIVERSARY DATE column. Must be in dd/mm/yyyy format" & Environment.NewLine
                End Try
            End If

            'Check value of OPENING BALANCE column
            If Not p_dataRow("OpeningBalance").ToString() = "" Then
                If p_dataRow("OpeningBalance").ToString().Count <= 10 Then
                    If Not IsNumeric(p_dataRow("OpeningBalance").ToString()) Then
                        boolRowValid = False
                        p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                        p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Value of OPENING BALANCE column must be numeric" & Environment.NewLine
                    End If
                Else
                    boolRowValid = False
                    p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                    p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in OPENING BALANCE column is 10" & Environment.NewLine
                End If
            End If

            'Check value of CREDIT ALLOWED column
            If (Not p_dataRow("CreditAllowed").ToString() = "") Then
                ' The comparison is exact and case-sensitive: only "Y" or "N" pass, so "y" or
                ' "Yes" is rejected.
                If (Not p_dataRow("CreditAllowed").ToString() = "Y") AndAlso (Not p_dataRow("CreditAllowed").ToString() = "N") Then
                    boolRowValid = False
                    p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                    p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Invalid data in CREDIT ALLOWED column. Valid values are Y or N" & Environment.NewLine
                End If
            End If

            'Check value of CREDIT LIMIT column
            If Not p_dataRow("CreditLimit").ToString() = "" Then
                If p_dataRow("CreditLimit").ToString().Count <= 10 Then
                    If Not IsNumeric(p_dataRow("CreditLimit").ToString()) Then
                        boolRowValid = False
                        p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                        p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Value of CREDIT LIMIT column must be numeric" & Environment.NewLine
                    End If
                Else
                    boolRowValid = False
                    p_dtExcelData.Rows(loc_counter)("RowValid") = "N"
                    p_strAllErrors = p_strAllErrors & "Row Number " & loc_counter + 2 & " : Maximum allowed characters in CREDIT LIMIT column is 10" & Environment.NewLine
                End If
            End If

            ' Each row is counted once, as either valid or invalid, however many of its checks
            ' failed.
            If boolRowValid = False Then
                p_intRecordsInvalid = p_intRecordsInvalid + 1
            Else
                p_intRecordsValid = p_intRecordsValid + 1
            End If

            loc_counter = loc_counter + 1
        Next
        loc_counter = 0
    End Sub

    ''' <summary>
    ''' Colors each grid row red when its RowValid is "N" and light green otherwise, including rows
    ''' where RowValid is DBNull.
    ''' </summary>
    Private Sub PreviewGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles PreviewGrid.CellFormatting
        Dim loc_str As String = String.Empty

        ' Indices outside the table's rows are skipped, because the lookup below needs an existing
        ' row.
        If (e.RowIndex >= 0 AndAlso e.RowIndex <= p_dtExcelData.Rows.Count - 1) Then
            ' The row is read through DefaultView, whose order follows the grid's order, so the
            ' color stays with the right row when the grid is sorted.
            If p_dtExcelData.DefaultView(e.RowIndex).Item("RowValid").ToString = "N" Then
                Me.PreviewGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Red
                Me.PreviewGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
            Else
                Me.PreviewGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.LightGreen
                Me.PreviewGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the error summary as an owned window only when it is not already showing, then hands
    ''' it the accumulated error text.
    ''' </summary>
    Private Sub ErrorsLabel_Click(sender As Object, e As EventArgs) Handles ErrorsLabel.Click
        If ImportErrorSummaryForm.Visible = False Then
            ImportErrorSummaryForm.Show(Me)
            ImportErrorSummaryForm.SetErrorText(p_strAllErrors)
        End If
    End Sub
    ''' <summary>
    ''' Counts how many table rows hold exactly this mobile number, the row being validated
    ''' included. It scans the whole table on each call, and validatedata calls it once per row
    ''' whose number IsMobileNoUnique reports as not unique.
    ''' </summary>
    Public Function CountMobileOccurrences(loc_strMobileNo As String) As Integer
        Dim loc_intDuplicates As Integer = 0
        For Each p_strRow As DataRow In p_dtExcelData.Rows
            If p_strRow("MobileNo").ToString() = loc_strMobileNo Then
                loc_intDuplicates = loc_intDuplicates + 1
            End If
        Next
        Return loc_intDuplicates
    End Function
    ''' <summary>
    ''' Checks AccessControl.IsAdminMode and the "customer_import" right, stores the
    ''' ignore-or-update choice, then starts ImportWorker and the status timer.
    ''' </summary>
    Private Sub ImportButton_Click(sender As Object, e As EventArgs) Handles ImportButton.Click
        ' When AccessControl.IsAdminMode is True, the form is closed before the message is shown
        ' and no import takes place.
        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition.", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The right checked is "View" on "customer_import"; without it, the import does not start.
        If UserRights.IsAllowed("customer_import", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Both checks run; when both radios were somehow checked, the later "UPDATE" would win.
        If IgnoreExistingRadio.Checked Then p_strIgnoreOrUpdate = "IGNORE"
        If UpdateExistingRadio.Checked Then p_strIgnoreOrUpdate = "UPDATE"

        ' The progress panel is docked to fill the form, covering it while StatusTimer copies the
        ' worker's counters and status text.
        If Not Me.ImportWorker.IsBusy Then
            Me.ProgressPanel.Dock = DockStyle.Fill
            Me.ProgressPanel.Visible = True
            Me.StatusTimer.Enabled = True

            Me.ImportWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Import Server Busy!! Please Try Again", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Imports every table row in its own transaction. For a new client it reads and advances the
    ''' ID sequence and inserts the client; for an existing one it updates the matched client. It
    ''' then inserts, updates or deletes the client's opening-balance entry and commits. Any
    ''' database failure rolls back that row, logs and reports it, and leaves the whole handler, so
    ''' earlier rows stay committed, later rows are not imported and e.Result stays unset.
    ''' </summary>
    Private Sub ImportWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ImportWorker.DoWork
        Try
            Dim loc_strClientIdExisting As String = String.Empty
            Dim loc_strNextClientId As String = String.Empty
            Dim loc_strClientSeqNext As String = String.Empty
            Dim loc_strNewClientFullName As String = String.Empty
            Dim loc_strNewClientAddress As String = String.Empty
            Dim loc_strNewClientEmail As String = String.Empty
            Dim loc_strNewClientCity As String = String.Empty
            Dim loc_strNewClientState As String = String.Empty
            Dim loc_strNewClientCountry As String = String.Empty
            Dim loc_strNewClientPinCode As String = String.Empty
            Dim loc_strNewClientMobileNo As String = String.Empty
            Dim loc_strNewClientPhone As String = String.Empty
            Dim loc_strNewClientPAN As String = String.Empty
            Dim loc_strNewClientGSTIN As String = String.Empty
            Dim loc_strNewClientDocType As String = String.Empty
            Dim loc_strNewClientDocNo As String = String.Empty
            Dim loc_dateDoB As Date
            Dim loc_bdateDob As Boolean = False
            Dim loc_dateAnnivDate As Date
            Dim loc_bdateAnnivDate As Boolean = False
            Dim loc_bCreditAllowed As Boolean = False
            Dim loc_strCreditLimit As String = String.Empty
            Dim loc_strOpBalAmount As String = String.Empty
            Dim loc_strOpBalType As String = String.Empty
            Dim loc_bClientNew As Boolean = False
            Dim loc_bClientUpdate As Boolean = False

            ' Every working value is reset at the start of each row, so nothing from the previous
            ' row carries into this row's statements.
            For Each p_dataRow As DataRow In p_dtExcelData.Rows
                loc_strClientIdExisting = String.Empty
                loc_strNextClientId = String.Empty
                loc_strClientSeqNext = String.Empty
                loc_strNewClientFullName = String.Empty
                loc_strNewClientAddress = String.Empty
                loc_strNewClientEmail = String.Empty
                loc_strNewClientCity = String.Empty
                loc_strNewClientState = String.Empty
                loc_strNewClientCountry = String.Empty
                loc_strNewClientPinCode = String.Empty
                loc_strNewClientMobileNo = String.Empty
                loc_strNewClientPhone = String.Empty
                loc_strNewClientPAN = String.Empty
                loc_strNewClientGSTIN = String.Empty
                loc_strNewClientDocType = String.Empty
                loc_strNewClientDocNo = String.Empty
                loc_bdateDob = False
                loc_bdateAnnivDate = False
                loc_bCreditAllowed = False
                loc_strCreditLimit = String.Empty
                loc_strOpBalAmount = String.Empty
                loc_strOpBalType = String.Empty
                loc_bClientNew = False
                loc_bClientUpdate = False

                ' The name is title-cased; the status text lets the timer show which customer is
                ' being imported.
                loc_strNewClientFullName = AppUtilities.ToTitleCase(p_dataRow("FullName").ToString)
                p_strStatus = "Importing customer . . . " & loc_strNewClientFullName
                loc_strNewClientAddress = p_dataRow("Address").ToString
                If p_dataRow("EmailId").ToString() <> "" Then
                    ' Email is stored in lower case; PAN and GSTIN below are upper case; city,
                    ' state, country and document type are title-cased.
                    loc_strNewClientEmail = p_dataRow("EmailId").ToString.ToLower
                End If
                If p_dataRow("City").ToString() <> "" Then
                    loc_strNewClientCity = p_dataRow("City").ToString.ToLower
                    ' The stored value is ToTitleCase applied to the raw cell text.
                    loc_strNewClientCity = AppUtilities.ToTitleCase(p_dataRow("City").ToString)
                End If
                If p_dataRow("State").ToString() <> "" Then
                    loc_strNewClientState = p_dataRow("State").ToString.ToLower
                    loc_strNewClientState = AppUtilities.ToTitleCase(p_dataRow("State").ToString)
                End If
                If p_dataRow("Country").ToString() <> "" Then
                    loc_strNewClientCountry = p_dataRow("Country").ToString.ToLower
                    loc_strNewClientCountry = AppUtilities.ToTitleCase(p_dataRow("Country").ToString)
                End If
                If p_dataRow("PIN").ToString() <> "" Then
                    loc_strNewClientPinCode = p_dataRow("PIN").ToString
                End If
                If p_dataRow("MobileNo").ToString() <> "" Then
                    loc_strNewClientMobileNo = p_dataRow("MobileNo").ToString
                End If
                If p_dataRow("PhoneNo").ToString() <> "" Then
                    loc_strNewClientPhone = p_dataRow("PhoneNo").ToString
                End If
                If p_dataRow("PAN").ToString() <> "" Then
                    loc_strNewClientPAN = p_dataRow("PAN").ToString.ToUpper
                End If
                If p_dataRow("GSTIN").ToString() <> "" Then
                    loc_strNewClientGSTIN = p_dataRow("GSTIN").ToString.ToUpper
                End If
                If p_dataRow("DocType").ToString() <> "" Then
                    loc_strNewClientDocType = p_dataRow("DocType").ToString.ToLower
                    loc_strNewClientDocType = AppUtilities.ToTitleCase(p_dataRow("DocType").ToString)
                End If
                If p_dataRow("DocNo").ToString() <> "" Then
                    loc_strNewClientDocNo = p_dataRow("DocNo").ToString
                End If
                If p_dataRow("DoB").ToString() <> "" Then
                    ' For rows that passed validation this parse succeeds, because the same
                    ' dd/MM/yyyy pattern with "/" was already accepted there.
                    loc_dateDoB = DateTime.ParseExact(p_dataRow("DoB").ToString(), "dd/MM/yyyy", Globalization.DateTimeFormatInfo.InvariantInfo)
                    loc_bdateDob = True
                Else
                    loc_bdateDob = False
                End If
                If p_dataRow("AnnivDate").ToString() <> "" Then
                    loc_dateAnnivDate = DateTime.ParseExact(p_dataRow("AnnivDate").ToString(), "dd/MM/yyyy", Globalization.DateTimeFormatInfo.InvariantInfo)
                    loc_bdateAnnivDate = True
                Else
                    loc_bdateAnnivDate = False
                End If
                ' Only an exact "Y" gives True; "N" or an empty cell gives False.
                If p_dataRow("CreditAllowed").ToString() = "Y" Then loc_bCreditAllowed = True
                If p_dataRow("CreditLimit").ToString() <> "" Then
                    ' The value is converted to a number, so "00500" is stored as "500".
                    loc_strCreditLimit = CStr(CDbl(p_dataRow("CreditLimit").ToString()))
                Else
                    loc_strCreditLimit = String.Empty
                End If
                ' The sign of the value chooses the side and the stored amount is its absolute
                ' value rounded to 2 places: "-1500.456" becomes Dr "1500.46", "250" becomes Cr
                ' "250", and an empty cell becomes "0" Cr.
                If Not p_dataRow("OpeningBalance").ToString() = "" Then
                    If CDbl(p_dataRow("OpeningBalance").ToString()) < 0 Then
                        loc_strOpBalType = "Dr"
                        loc_strOpBalAmount = (Math.Round(CDbl(p_dataRow("OpeningBalance").ToString()) * -1, 2)).ToString
                    Else
                        loc_strOpBalType = "Cr"
                        loc_strOpBalAmount = (Math.Round(CDbl(p_dataRow("OpeningBalance").ToString()), 2)).ToString
                    End If
                Else
                    loc_strOpBalAmount = "0"
                    loc_strOpBalType = "Cr"
                End If

                'Check client exists or not on basis of mobile no
                loc_strClientIdExisting = BillingData.GetClientIdByMobileNo(loc_strNewClientMobileNo)
                Dim loc_intClientSeq As Integer
                Dim transaction As SqlCeTransaction
                Dim loc_clientId As String
                ' In IGNORE mode an existing client is counted as skipped before any connection or
                ' transaction is opened for the row.
                If loc_strClientIdExisting <> String.Empty And p_strIgnoreOrUpdate = "IGNORE" Then
                    p_intRecordsSkipped = p_intRecordsSkipped + 1
                    Continue For
                End If

                Dim loc_strQry As String = String.Empty
                ' The connection is opened per row and closed on commit or on the failure paths.
                p_Conn.Open()
                transaction = p_Conn.BeginTransaction()

                ' A new client needs an ID. ClientSeq and ClientIDFormat are read from the first
                ' AppSettings row inside the row's transaction; the ID is produced by
                ' TemplateFormatter.ExpandTemplate from the current sequence value, the format and
                ' the current time, and the sequence plus one is written back in the same
                ' transaction. For example, ClientSeq 41 builds the ID from 41 and stores 42, and
                ' a rollback leaves 41 in place.
                If loc_strClientIdExisting = String.Empty Then
                    'Get the sequence number from database
                    Using command As New SqlCeCommand()
                        command.Transaction = transaction
                        command.Connection = p_Conn
                        command.CommandType = CommandType.Text
                        command.CommandText = "Select ClientSeq, ClientIDFormat from AppSettings"

                        Using loc_reader As SqlCeDataReader = command.ExecuteReader()
                            If loc_reader.Read Then
                                'Sequence number read from database
                                If Not loc_reader("ClientSeq") Is System.DBNull.Value AndAlso Not loc_reader("ClientIDFormat") Is System.DBNull.Value Then
                                    loc_strNextClientId = TemplateFormatter.ExpandTemplate(CStr(loc_reader("ClientSeq")), CStr(loc_reader("ClientIDFormat")), False, Now)
                                    loc_strClientSeqNext = CStr(CInt(loc_reader("ClientSeq")) + 1)
                                Else
                                    loc_reader.Close()
                                    Try
                                        transaction.Rollback()
                                        transaction.Dispose()
                                        command.Dispose()
                                    Catch Ex As Exception
                                        transaction.Dispose()
                                        command.Dispose()
                                        DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Import Client 1 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Exit Sub
                                    End Try
                                    If p_Conn.State = ConnectionState.Open Then
                                        p_Conn.Close()
                                    End If
                                    transaction.Dispose()
                                    command.Dispose()
                                    MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Import Client 1")
                                    Exit Sub
                                End If
                            Else
                                'no sequence found in settings table, hence this is an error situation
                                loc_reader.Close()
                                Try
                                    transaction.Rollback()
                                    transaction.Dispose()
                                    command.Dispose()
                                Catch Ex As Exception
                                    transaction.Dispose()
                                    command.Dispose()
                                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Import Client 2 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If p_Conn.State = ConnectionState.Open Then
                                    p_Conn.Close()
                                End If
                                transaction.Dispose()
                                command.Dispose()
                                MessageBox.Show("Incorrect Customer Settings Found!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent("Incorrect client settings found!!", "Error", "Import Client 2")
                                Exit Sub
                            End If
                        End Using
                    End Using

                    loc_strQry = String.Empty
                    ' The statement has no WHERE clause, so it sets ClientSeq on every AppSettings
                    ' row.
                    loc_strQry = "UPDATE AppSettings SET ClientSeq = @ClientSeq"

                    Using command As New SqlCeCommand()
                        command.Transaction = transaction
                        command.Connection = p_Conn
                        command.CommandType = CommandType.Text
                        command.CommandText = loc_strQry
                        command.Parameters.AddWithValue("@ClientSeq", loc_strClientSeqNext)

                        Try
                            command.ExecuteNonQuery()
                        Catch Ex As Exception
                            Try
                                transaction.Rollback()
                                transaction.Dispose()
                                command.Dispose()
                            Catch ex2 As Exception
                                transaction.Dispose()
                                command.Dispose()
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Client 3 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If p_Conn.State = ConnectionState.Open Then
                                p_Conn.Close()
                            End If
                            transaction.Dispose()
                            command.Dispose()
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Import Client 3")
                            Exit Sub
                        End Try
                    End Using
                End If

                loc_strQry = String.Empty
                ' An existing client gets an UPDATE that rewrites all imported columns and sets
                ' ContactPerson, ContactNo and Remarks to empty strings. UpdatedBy and UpdatedOn
                ' reuse the @CreatedBy and @CreatedOn parameters, while RegDate and Status are set
                ' only by the INSERT.
                If Not loc_strClientIdExisting = String.Empty Then
                    loc_strQry = loc_strQry & "UPDATE ClientRegister set FullName = @FullName, Address = @Address, EmailId = @EmailId, MobileNo = @MobileNo, " & _
                        "Phone = @Phone, City = @City, State = @State, Country = @Country, PinCode = @PinCode, PAN = @PAN, GSTIN = @GSTIN, " & _
                        "ContactPerson = @ContactPerson, ContactNo = @ContactNo, DocumentType = @DocumentType, DocumentNo = @DocumentNo, "
                    loc_strQry = loc_strQry & "CreditAllowed = @CreditAllowed, CreditLimit = @CreditLimit, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn, " & _
                        "Remarks = @Remarks, OpeningBalance = @OpeningBalance, OpBalType = @OpBalType, DoB = @DoB, AnnivDate = @AnnivDate where ClientId = @ClientId"
                    loc_bClientUpdate = True
                Else
                    loc_strQry = loc_strQry & "INSERT INTO ClientRegister (ClientId, RegDate, FullName, Address, EmailId, MobileNo, Phone, City, State, Country, " & _
                        "PinCode, PAN, GSTIN, ContactPerson, ContactNo, DocumentType, DocumentNo, CreditAllowed, CreditLimit, Remarks, OpeningBalance, " & _
                        "OpBalType, DoB, AnnivDate, Status, CreatedBy, CreatedOn) "
                    loc_strQry = loc_strQry & "VALUES (@ClientId, @RegDate, @FullName, @Address, @EmailId, @MobileNo, @Phone, @City, @State, @Country, @PinCode, @PAN, @GSTIN, " & _
                        "@ContactPerson, @ContactNo, @DocumentType, @DocumentNo, @CreditAllowed, @CreditLimit, @Remarks, @OpeningBalance, " & _
                        "@OpBalType, @DoB, @AnnivDate, @Status, @CreatedBy, @CreatedOn)"
                    loc_bClientNew = True
                End If

                Dim loc_comm As SqlCeCommand
                ' One command carries parameters for both statements, including ones, such as
                ' @RegDate, that the UPDATE does not use.
                Using command As New SqlCeCommand()
                    loc_comm = command
                    loc_comm.Transaction = transaction
                    loc_comm.Connection = p_Conn
                    loc_comm.CommandType = CommandType.Text
                    loc_comm.CommandText = loc_strQry
                    If loc_strClientIdExisting <> String.Empty Then
                        loc_comm.Parameters.AddWithValue("@ClientId", loc_strClientIdExisting)
                    Else
                        loc_comm.Parameters.AddWithValue("@ClientId", loc_strNextClientId)
                        loc_comm.Parameters.AddWithValue("@Status", "ACTIVE")
                    End If
                    loc_comm.Parameters.Add("@RegDate", SqlDbType.DateTime).Value = Now.Date
                    loc_comm.Parameters.AddWithValue("@FullName", loc_strNewClientFullName)
                    loc_comm.Parameters.AddWithValue("@Address", loc_strNewClientAddress)
                    loc_comm.Parameters.AddWithValue("@EmailId", loc_strNewClientEmail)
                    loc_comm.Parameters.AddWithValue("@MobileNo", loc_strNewClientMobileNo)
                    loc_comm.Parameters.AddWithValue("@Phone", loc_strNewClientPhone)
                    loc_comm.Parameters.AddWithValue("@City", loc_strNewClientCity)
                    loc_comm.Parameters.AddWithValue("@State", loc_strNewClientState)
                    loc_comm.Parameters.AddWithValue("@Country", loc_strNewClientCountry)
                    loc_comm.Parameters.AddWithValue("@PinCode", loc_strNewClientPinCode)
                    loc_comm.Parameters.AddWithValue("@PAN", loc_strNewClientPAN)
                    loc_comm.Parameters.AddWithValue("@GSTIN", loc_strNewClientGSTIN)
                    loc_comm.Parameters.AddWithValue("@ContactPerson", String.Empty)
                    loc_comm.Parameters.AddWithValue("@ContactNo", String.Empty)
                    loc_comm.Parameters.AddWithValue("@DocumentType", loc_strNewClientDocType)
                    loc_comm.Parameters.AddWithValue("@DocumentNo", loc_strNewClientDocNo)
                    ' A missing date is sent as DBNull, so an update clears any date stored for
                    ' the client earlier.
                    If loc_bdateDob Then
                        loc_comm.Parameters.Add("@DoB", SqlDbType.DateTime).Value = loc_dateDoB.Date
                    Else
                        loc_comm.Parameters.AddWithValue("@DoB", DBNull.Value)
                    End If
                    If loc_bdateAnnivDate Then
                        loc_comm.Parameters.Add("@AnnivDate", SqlDbType.DateTime).Value = loc_dateAnnivDate.Date
                    Else
                        loc_comm.Parameters.AddWithValue("@AnnivDate", DBNull.Value)
                    End If
                    loc_comm.Parameters.AddWithValue("@OpeningBalance", loc_strOpBalAmount)
                    loc_comm.Parameters.AddWithValue("@OpBalType", loc_strOpBalType)
                    ' The credit flag is sent as a Boolean; credit limit and opening balance are
                    ' sent as the strings prepared above.
                    loc_comm.Parameters.AddWithValue("@CreditAllowed", loc_bCreditAllowed)
                    loc_comm.Parameters.AddWithValue("@CreditLimit", loc_strCreditLimit)
                    loc_comm.Parameters.AddWithValue("@Remarks", String.Empty)
                    loc_comm.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                    loc_comm.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    loc_comm = Nothing

                    ' After the write, the same command is reused to get the client's numeric ID:
                    ' @@IDENTITY after an insert, or a lookup by ClientId after an update, using
                    ' the @ClientId parameter still attached. That ID becomes the TranId of the
                    ' opening-balance entry.
                    Try
                        command.ExecuteNonQuery()
                        If loc_strClientIdExisting = String.Empty Then
                            command.CommandText = "Select @@IDENTITY"
                            loc_intClientSeq = Convert.ToInt32(command.ExecuteScalar)
                        Else
                            command.CommandText = "Select ID from ClientRegister WHERE ClientId = @ClientId"
                            loc_intClientSeq = Convert.ToInt32(command.ExecuteScalar)
                        End If
                    Catch Ex As Exception
                        Try
                            transaction.Rollback()
                            transaction.Dispose()
                            command.Dispose()
                        Catch ex2 As Exception
                            transaction.Dispose()
                            command.Dispose()
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Client 4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Exit Sub
                        End Try
                        If p_Conn.State = ConnectionState.Open Then
                            p_Conn.Close()
                        End If
                        transaction.Dispose()
                        command.Dispose()
                        DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Import Client 4")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End Try
                End Using

                ' The text client ID, new or existing, is used as the AccountId in the account
                ' register.
                If loc_strClientIdExisting = String.Empty Then
                    loc_clientId = loc_strNextClientId
                Else
                    loc_clientId = loc_strClientIdExisting
                End If

                ' Val gives 0 for the "0" set when the cell is empty, so an empty or zero balance
                ' takes the delete branch below. A positive amount goes into CrAmt for "Cr" or
                ' DrAmt for "Dr", with the other column null; for example, "-1500" in the sheet
                ' becomes DrAmt 1500 with CrAmt null.
                If Val(loc_strOpBalAmount) > 0 Then
                    Dim loc_strAccountType As String = "CLIENT"
                    Dim loc_strDescription As String = "Opening Balance"
                    Dim loc_strCrAmt As String = String.Empty
                    Dim loc_strDrAmt As String = String.Empty
                    If loc_strOpBalType = "Cr" Then
                        loc_strCrAmt = loc_strOpBalAmount
                    Else
                        loc_strDrAmt = (Math.Round(Val(loc_strOpBalAmount), 2)).ToString
                    End If
                    loc_strQry = String.Empty
                    ' A new client always gets a fresh entry; an existing client's entry is
                    ' updated when HasOpeningBalance reports one, and inserted otherwise.
                    If loc_strClientIdExisting = String.Empty Then
                        loc_strQry = loc_strQry & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                        loc_strQry = loc_strQry & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                    Else
                        If BillingData.HasOpeningBalance("CLIENT", loc_clientId, loc_intClientSeq.ToString) Then
                            ' The update finds the entry by account type, client ID, the "OPENING
                            ' BALANCE" type and the client's numeric ID, and changes only the
                            ' amounts and the update stamp.
                            loc_strQry = loc_strQry & "UPDATE AccountRegister Set CrAmt = @CrAmt, DrAmt = @DrAmt, UpdatedBy = @CreatedBy, UpdatedOn = @CreatedOn "
                            loc_strQry = loc_strQry & "WHERE AccountType = @AccountType And AccountId = @AccountId And TranType = @TranType And TranId = @TranId"
                        Else
                            loc_strQry = loc_strQry & "INSERT INTO AccountRegister (AccountType, AccountId, TranDate, Description, CrAmt, DrAmt, TranType, TranId, CreatedBy, CreatedOn) "
                            loc_strQry = loc_strQry & "VALUES (@AccountType, @AccountId, @TranDate, @Description, @CrAmt, @DrAmt, @TranType, @TranId, @CreatedBy, @CreatedOn)"
                        End If
                    End If
                    Using command As New SqlCeCommand()
                        command.Transaction = transaction
                        command.Connection = p_Conn
                        command.CommandType = CommandType.Text
                        command.CommandText = loc_strQry
                        command.Parameters.AddWithValue("@AccountType", loc_strAccountType)
                        command.Parameters.AddWithValue("@AccountId", loc_clientId)
                        command.Parameters.Add("@TranDate", SqlDbType.DateTime).Value = Now.Date
                        command.Parameters.AddWithValue("@Description", loc_strDescription)
                        If loc_strCrAmt = String.Empty Then
                            command.Parameters.AddWithValue("@CrAmt", DBNull.Value)
                        Else
                            command.Parameters.AddWithValue("@CrAmt", loc_strCrAmt)
                        End If
                        If loc_strDrAmt = String.Empty Then
                            command.Parameters.AddWithValue("@DrAmt", DBNull.Value)
                        Else
                            command.Parameters.AddWithValue("@DrAmt", loc_strDrAmt)
                        End If
                        command.Parameters.AddWithValue("@TranType", "OPENING BALANCE")
                        command.Parameters.AddWithValue("@TranId", loc_intClientSeq.ToString)
                        command.Parameters.AddWithValue("@CreatedBy", Defaults.CompanyName)
                        command.Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now()

                        Try
                            command.ExecuteNonQuery()
                        Catch Ex As Exception
                            Try
                                transaction.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Client 5 RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Exit Sub
                            End Try
                            If p_Conn.State = ConnectionState.Open Then
                                p_Conn.Close()
                            End If
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Import Client 5")
                            Exit Sub
                        End Try
                    End Using
                Else
                    ' With no opening balance, every "OPENING BALANCE" entry for this client is
                    ' deleted; unlike the update, this match does not use TranId.
                    Dim loc_strAccountType As String = "CLIENT"
                    loc_strQry = String.Empty
                    loc_strQry = loc_strQry & "Delete from AccountRegister WHERE AccountType = @AccountType And AccountId = @AccountId And TranType = @TranType"
                    Using command As New SqlCeCommand()
                        command.Transaction = transaction
                        command.Connection = p_Conn
                        command.CommandType = CommandType.Text
                        command.CommandText = loc_strQry
                        With command
                            .Parameters.AddWithValue("@AccountType", loc_strAccountType)
                            .Parameters.AddWithValue("@AccountId", loc_clientId)
                            .Parameters.AddWithValue("@TranType", "OPENING BALANCE")
                            Try
                                command.ExecuteNonQuery()
                            Catch Ex As Exception
                                Try
                                    transaction.Rollback()
                                Catch ex2 As Exception
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Import Client 6 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Exit Sub
                                End Try
                                If p_Conn.State = ConnectionState.Open Then
                                    p_Conn.Close()
                                End If
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Import Client 6")
                                Exit Sub
                            End Try
                        End With
                    End Using
                End If

                ' The immediate commit mode flushes the row's changes to the database file at
                ' once, before the next row begins.
                transaction.Commit(CommitMode.Immediate)
                If p_Conn.State = ConnectionState.Open Then
                    p_Conn.Close()
                End If
                transaction.Dispose()

                ' Only a row that reached the commit is counted as added or updated.
                If loc_bClientNew Then
                    p_intRecordsAdded = p_intRecordsAdded + 1
                ElseIf loc_bClientUpdate Then
                    p_intRecordsUpdated = p_intRecordsUpdated + 1
                End If
            Next
            ' Result is set only after every row has been processed; an early exit leaves it as
            ' Nothing, which the completion handler reads as False.
            e.Result = True

        Catch ex As Exception
            ' Errors outside the per-row handlers land here; the message is shown and Result stays
            ' unset, so no success message follows.
            MessageBox.Show("Something Wrong Happened While Importing Data!!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Apart from a pending close, this shows the success message only for a run that reached the
    ''' end, and closes the form in every case.
    ''' </summary>
    Private Sub ImportWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ImportWorker.RunWorkerCompleted
        If p_bClosing Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            p_bClosing = False
        Else
            ' CBool of a Nothing result gives False, so a run that stopped early shows no success
            ' message.
            If e.Error Is Nothing AndAlso CBool(e.Result) Then
                Me.ImportStatusLabel.Text = "Import process completed!!"
                MessageBox.Show(String.Format("Customer(s) Imported Successfully !!", String.Empty), "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Me.StatusTimer.Enabled = False
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Copies the import worker's status text and its skipped, updated and added counters to the
    ''' progress panel on each tick.
    ''' </summary>
    Private Sub StatusTimer_Tick(sender As Object, e As EventArgs) Handles StatusTimer.Tick
        Me.ImportStatusLabel.Text = p_strStatus
        Me.SkippedCountLabel.Text = p_intRecordsSkipped.ToString
        Me.UpdatedCountLabel.Text = p_intRecordsUpdated.ToString
        Me.AddedCountLabel.Text = p_intRecordsAdded.ToString
    End Sub
    ''' <summary>
    ''' While either worker runs, the close is cancelled, the form is disabled and cancellation is
    ''' requested; the worker's completion handler then sees p_bClosing and closes the form. Neither
    ''' DoWork handler reads CancellationPending, so the close waits until the running worker has
    ''' finished.
    ''' </summary>
    Private Sub ImportCustomersForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.LoadGridWorker.IsBusy = True Or Me.ImportWorker.IsBusy Then
            p_bClosing = True
            If Me.LoadGridWorker.IsBusy Then
                Me.LoadGridWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            ElseIf Me.ImportWorker.IsBusy Then
                Me.ImportWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
End Class
