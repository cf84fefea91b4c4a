' Builds printable label sheets from the rows of BarcodeTable and writes one PDF per sheet page.
' It reads the layout of the selected template from the BarcodeTemplates table and draws each
' label as a bitmap: header, a CODE39 barcode, the barcode number, and two text lines. Every label
' image, including white blanks that skip used positions or pad the last page, goes into
' TempBarcodes under a running Serial. The inserts, any BarcodeAutoSaved rows and the Trackers
' update share one transaction, so a failure rolls back the whole batch. After commit, each page's
' images are exported by serial to a temp folder and rendered through an embedded RDLC report to
' PDF.
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Reporting.WinForms

Partial Public Class BarcodeForm
    Inherits Form

    ''' <summary>
    ''' Runs in four ordered phases on the shared _sqlConnection: read the template layout, write
    ''' label images to TempBarcodes inside one transaction, commit, then render PDF pages from
    ''' those rows. Serial numbers tie the phases together. Blanks, labels and fillers get
    ''' consecutive serials starting at 1, and the export loop reads them back in that order,
    ''' labelsPerPage at a time. Every error path resets the wait cursor, shows a message and
    ''' returns early. Failures before commit roll back, and failures after commit leave the
    ''' committed rows in place.
    ''' </summary>
    Private Sub GenerateBarcodes()
        Dim report As LocalReport = Nothing
        Dim reader As SqlCeDataReader
        Dim trans As SqlCeTransaction
        Dim sql As String
        Dim barcodeType As BarcodeLib.TYPE
        Dim barcodeWidth As Integer
        Dim barcodeHeight As Integer
        Dim blankCount As Integer
        Dim blankIndex As Integer
        Dim prefix As String
        Dim headerText As String
        Dim line1Text As String
        Dim line2Text As String
        Dim productId As String
        Dim barcodeImage As Bitmap = Nothing
        Dim labelBitmap As Bitmap = Nothing
        Dim g As Graphics
        Dim sf As StringFormat
        Dim labelStream As MemoryStream = Nothing
        Dim labelBytes As Byte()
        Dim remaining As Integer
        Dim fillIndex As Integer
        Dim pageNo As Integer
        Dim labelSerial As Integer
        Dim reportFolder As String
        Dim labelFolder As String = String.Empty
        Dim imageBytes As Byte()
        Dim imagePathParam As ReportParameter
        Dim reportParams As ReportParameter()
        Dim fileName As String
        Dim pdfBytes As Byte()

        ' Answering No leaves the database, NextTrackId and the temp folders untouched.
        If MessageBox.Show("Are you sure to generate barcodes?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return
        End If

        ' The layout values are kept as strings, exactly as read. Each is converted with CInt or
        ' CSng at the point of drawing, and any column that is DBNull stays an empty string.
        Dim itemName As String = String.Empty
        Dim templateName As String = TemplateTypeCombo.SelectedItem.ToString
        Dim templateWidth As String = String.Empty
        Dim templateHeight As String = String.Empty
        Dim headerFontSize As String = String.Empty
        Dim headerFontStyle As String = String.Empty
        Dim headerY As String = String.Empty
        Dim headerHeight As String = String.Empty
        Dim barcodeHeightText As String = String.Empty
        Dim barcodeWidthText As String = String.Empty
        Dim barcodeY As String = String.Empty
        Dim labelY As String = String.Empty
        Dim labelFontSize As String = String.Empty
        Dim labelHeight As String = String.Empty
        Dim line1FontSize As String = String.Empty
        Dim line1FontStyle As String = String.Empty
        Dim line1Y As String = String.Empty
        Dim line1Height As String = String.Empty
        Dim line2FontSize As String = String.Empty
        Dim line2FontStyle As String = String.Empty
        Dim line2Y As String = String.Empty
        Dim line2Height As String = String.Empty
        Dim emptyValue As String = String.Empty
        ' These two text box values are captured here but not read again in this method; the
        ' printed lines come from each row's Line1 and Line2 columns.
        Dim typedLine1 As String = Line1TextBox.Text
        Dim typedLine2 As String = Line2TextBox.Text
        ' labelIndex counts labels within a row in the generate phase, then positions within a
        ' page in the export phase.
        Dim labelIndex As Integer = 1
        Dim qty As Integer = 1
        Dim serial As Integer = 1
        Dim labelsPerPage As Integer = 1

        ' The displayed template name fixes how many labels fill one sheet. A name outside these
        ' four keeps labelsPerPage at 1, and the report resource selected later stays unset.
        Select Case templateName
            Case "48 Labels (48 x 24 mm)"
                labelsPerPage = 48
            Case "24 Labels (64 x 34 mm)"
                labelsPerPage = 24
            Case "12 Labels (100 x 44 mm)"
                labelsPerPage = 12
            Case "65 Labels (38 x 21 mm)"
                labelsPerPage = 65
        End Select

        'Read the layout of the selected label template
        _sqlConnection.Open()
        ' Only the first matching template row is used. If there is no match, the Else branch
        ' reports invalid template data and returns before anything is deleted or written.
        Dim templateQuery As String = "Select * from BarcodeTemplates WHERE TemplateName = @TemplateName"
        Dim templateCommand As New SqlCeCommand(templateQuery, _sqlConnection)
        templateCommand.Parameters.AddWithValue("TemplateName", templateName)
        reader = templateCommand.ExecuteReader()

        ' Each column is copied only when it is not DBNull, so absent layout values keep their
        ' empty-string defaults.
        If reader.Read Then
            If reader("Width") IsNot DBNull.Value Then
                templateWidth = reader("Width").ToString
            End If
            If reader("Height") IsNot DBNull.Value Then
                templateHeight = reader("Height").ToString
            End If
            If reader("HeaderFontSize") IsNot DBNull.Value Then
                headerFontSize = reader("HeaderFontSize").ToString
            End If
            If reader("HeaderFontStyle") IsNot DBNull.Value Then
                headerFontStyle = reader("HeaderFontStyle").ToString
            End If
            If reader("HeaderYPosition") IsNot DBNull.Value Then
                headerY = reader("HeaderYPosition").ToString
            End If
            If reader("HeaderHeight") IsNot DBNull.Value Then
                headerHeight = reader("HeaderHeight").ToString
            End If

            If reader("BarcodeHeight") IsNot DBNull.Value Then
                barcodeHeightText = reader("BarcodeHeight").ToString
            End If
            If reader("BarcodeWidth") IsNot DBNull.Value Then
                barcodeWidthText = reader("BarcodeWidth").ToString
            End If

            If reader("BarcodeYPosition") IsNot DBNull.Value Then
                barcodeY = reader("BarcodeYPosition").ToString
            End If
            If reader("BarcodeLabelYPosition") IsNot DBNull.Value Then
                labelY = reader("BarcodeLabelYPosition").ToString
            End If

            If reader("BarcodeLabelFontSize") IsNot DBNull.Value Then
                labelFontSize = reader("BarcodeLabelFontSize").ToString
            End If
            If reader("BarcodeLabelHeight") IsNot DBNull.Value Then
                labelHeight = reader("BarcodeLabelHeight").ToString
            End If

            If reader("Line1FontSize") IsNot DBNull.Value Then
                line1FontSize = reader("Line1FontSize").ToString
            End If
            If reader("Line1FontStyle") IsNot DBNull.Value Then
                line1FontStyle = reader("Line1FontStyle").ToString
            End If
            If reader("Line1YPosition") IsNot DBNull.Value Then
                line1Y = reader("Line1YPosition").ToString
            End If
            If reader("Line1Height") IsNot DBNull.Value Then
                line1Height = reader("Line1Height").ToString
            End If

            If reader("Line2FontSize") IsNot DBNull.Value Then
                line2FontSize = reader("Line2FontSize").ToString
            End If
            If reader("Line2FontStyle") IsNot DBNull.Value Then
                line2FontStyle = reader("Line2FontStyle").ToString
            End If
            If reader("Line2YPosition") IsNot DBNull.Value Then
                line2Y = reader("Line2YPosition").ToString
            End If
            If reader("Line2Height") IsNot DBNull.Value Then
                line2Height = reader("Line2Height").ToString
            End If
        Else
            ' The reader and connection are closed here because the method returns without
            ' reaching the normal close below.
            MessageBox.Show("Invalid Template Data Found!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            reader.Close()
            _sqlConnection.Close()
            Return
        End If

        ' The connection is closed before DeleteTempBarcodes runs and is reopened afterwards for
        ' the transaction.
        reader.Close()
        _sqlConnection.Close()

        ' Both values must be integer text from the template; Convert.ToInt32 throws on an empty
        ' or non-numeric value, and this line sits outside any Try. The barcode type is fixed to
        ' CODE39 for every label.
        barcodeWidth = Convert.ToInt32(barcodeWidthText)
        barcodeHeight = Convert.ToInt32(barcodeHeightText)
        barcodeType = BarcodeLib.TYPE.CODE39

        ' Old TempBarcodes rows must be cleared first, because the export phase looks rows up by
        ' Serial starting at 1. If this step reports False, nothing is generated.
        If Not DeleteTempBarcodes(True) Then
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' Everything up to the Commit uses this one transaction, so the TempBarcodes,
        ' BarcodeAutoSaved and Trackers writes succeed or roll back together.
        _sqlConnection.Open()
        Me.Cursor = Cursors.WaitCursor
        trans = _sqlConnection.BeginTransaction()
        sql = String.Empty

        'Blank labels to skip the already used positions of the sheet
        If Val(FromTextBox.Text) > 1 Then
            ' From is the first free position on the sheet, so positions before it become blanks.
            ' Example: From = 5 gives blankCount 4, with blank serials 1 to 4, and the first real
            ' label takes serial 5. Val returns 0 for non-numeric text, so no blanks are added.
            blankCount = CInt(Val(FromTextBox.Text) - 1)
            blankIndex = 1
            While blankIndex <= blankCount
                ' A white bitmap at the template's full size keeps the sheet position occupied but
                ' prints nothing.
                Dim blankBitmap As New Bitmap(CInt(templateWidth), CInt(templateHeight))
                Dim blankGraphics As Graphics = Graphics.FromImage(blankBitmap)
                blankGraphics.Clear(Color.White)
                Dim blankStream As New MemoryStream()
                blankBitmap.Save(blankStream, Imaging.ImageFormat.Bmp)
                Dim blankBytes As Byte() = blankStream.GetBuffer
                ' Blanks go into the same table with consecutive serials, so the export loop
                ' treats them exactly like real labels.
                sql = "INSERT INTO TempBarcodes (BarcodeImage,Serial) VALUES (@Barcode, @Serial)"

                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = trans
                        .Connection = _sqlConnection
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Barcode", blankBytes)
                        .Parameters.AddWithValue("@Serial", serial)
                    End With
                    ' A failed insert rolls back the transaction, closes the connection, logs the
                    ' first 250 characters of the exception text and abandons the run. If the
                    ' rollback itself throws, only that error is logged before returning.
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' Disposing the command here, inside its Using block, is followed by a
                        ' second dispose when the Using ends.
                        Try
                            trans.Rollback()
                            trans.Dispose()
                            cmd.Dispose()
                        Catch ex2 As Exception
                            trans.Dispose()
                            cmd.Dispose()
                            Me.Cursor = Cursors.Default
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Barcode Generate 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End Try
                        ' The connection is closed only on this path; the inner rollback-failure
                        ' path returns with it still open.
                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If
                        trans.Dispose()
                        cmd.Dispose()
                        Me.Cursor = Cursors.Default
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 1")
                        Return
                    End Try
                End Using

                ' serial is incremented only after a successful insert, so it always names the
                ' next free position.
                serial += 1
                blankIndex += 1
                blankBitmap.Dispose()
            End While
        End If

        ' These variables are overwritten on every row; the resets only matter if BarcodeTable has
        ' no rows.
        prefix = String.Empty
        headerText = String.Empty
        line1Text = String.Empty
        line2Text = String.Empty
        productId = String.Empty

        ' Rows are processed in table order, and their labels take the serials that follow the
        ' blanks.
        For Each row As DataRow In BarcodeTable.Rows
            itemName = row("ItemName").ToString
            productId = row("ItemId").ToString
            ' The prefix is the upper-cased first character of the item name. For example,
            ' "widget" gives "W", while an empty name, "#12", "-x" or any character outside ASCII
            ' letters and digits falls back to "A".
            prefix = Strings.Left(itemName, 1).ToUpper
            ' Val turns a non-numeric or empty Qty into 0. The label loop then runs zero times,
            ' but NextTrackId still advances after the row.
            qty = CInt(Val(row("Qty").ToString))
            headerText = row("HeaderText").ToString
            line1Text = row("Line1").ToString
            line2Text = row("Line2").ToString
            labelIndex = 1

            ' CODE39 encodes only a limited character set, and this check keeps the leading
            ' character to an ASCII letter or digit.
            If prefix = "" OrElse prefix = "#" OrElse prefix = "-" Then
                prefix = "A"
            ElseIf Not Regex.IsMatch(prefix, "[a-z0-9]", RegexOptions.IgnoreCase) Then
                prefix = "A"
            End If

            ' One iteration draws and stores one label image. Any exception inside, such as a CInt
            ' on an empty layout value, is caught by the outer Catch, which rolls back the whole
            ' batch.
            While labelIndex <= qty
                Try
                    If barcodeType <> BarcodeLib.TYPE.UNSPECIFIED Then
                        _barcodeGenerator.IncludeLabel = False
                        ' The encoder is asked for bars only, because the number is drawn
                        ' separately below with the template's font and position. The encoded text
                        ' is prefix plus NextTrackId, e.g. "W1042".
                        barcodeImage = CType(_barcodeGenerator.Encode(barcodeType, prefix & NextTrackId.ToString, Color.Black, Color.White, barcodeWidth, barcodeHeight), Bitmap)

                        ' The canvas size comes from the template's Width and Height. Everything
                        ' is drawn at x = 0 with the template width, so centering is relative to
                        ' the whole label.
                        labelBitmap = New Bitmap(CInt(templateWidth), CInt(templateHeight))
                        g = Graphics.FromImage(labelBitmap)
                        g.Clear(Color.White)
                        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                        ' Horizontal centering applies to every text block, because this one
                        ' StringFormat is shared by all the draw calls on this label.
                        sf = New StringFormat()
                        sf.Alignment = StringAlignment.Center

                        'Header
                        If headerFontStyle = "Bold" Then
                            ' The header text spans the full label width; its top edge and height
                            ' come from the template.
                            DrawLabelText(g, headerText, New Font("Segoe UI", CInt(headerFontSize), FontStyle.Bold), New RectangleF(0, CInt(headerY), CInt(templateWidth), CInt(headerHeight)), sf)
                        ElseIf headerFontStyle = "Regular" Then
                            DrawLabelText(g, headerText, New Font("Segoe UI", CInt(headerFontSize), FontStyle.Regular), New RectangleF(0, CInt(headerY), CInt(templateWidth), CInt(headerHeight)), sf)
                        ElseIf headerFontStyle = "Italic" Then
                            DrawLabelText(g, headerText, New Font("Segoe UI", CInt(headerFontSize), FontStyle.Italic), New RectangleF(0, CInt(headerY), CInt(templateWidth), CInt(headerHeight)), sf)
                        Else
                            ' Any style other than Bold, Regular or Italic, including an empty
                            ' one, is drawn Bold. The two text lines follow the same rule.
                            DrawLabelText(g, headerText, New Font("Segoe UI", CInt(headerFontSize), FontStyle.Bold), New RectangleF(0, CInt(headerY), CInt(templateWidth), CInt(headerHeight)), sf)
                        End If

                        'Barcode and its number
                        g.DrawImageUnscaled(barcodeImage, 0, CInt(barcodeY))
                        ' This is the same prefix and NextTrackId text that was encoded, so the
                        ' printed number matches the bars.
                        DrawLabelText(g, prefix & NextTrackId.ToString, New Font("Segoe UI", CInt(labelFontSize), FontStyle.Regular), New RectangleF(0, CInt(labelY), CSng(templateWidth), CInt(labelHeight)), sf)

                        'Line 1
                        If line1FontStyle = "Bold" Then
                            DrawLabelText(g, line1Text, New Font("Segoe UI", CInt(line1FontSize), FontStyle.Bold), New RectangleF(0, CInt(line1Y), CSng(templateWidth), CInt(line1Height)), sf)
                        ElseIf line1FontStyle = "Regular" Then
                            DrawLabelText(g, line1Text, New Font("Segoe UI", CInt(line1FontSize), FontStyle.Regular), New RectangleF(0, CInt(line1Y), CSng(templateWidth), CInt(line1Height)), sf)
                        ElseIf line1FontStyle = "Italic" Then
                            DrawLabelText(g, line1Text, New Font("Segoe UI", CInt(line1FontSize), FontStyle.Italic), New RectangleF(0, CInt(line1Y), CSng(templateWidth), CInt(line1Height)), sf)
                        Else
                            DrawLabelText(g, line1Text, New Font("Segoe UI", CInt(line1FontSize), FontStyle.Bold), New RectangleF(0, CInt(line1Y), CSng(templateWidth), CInt(line1Height)), sf)
                        End If

                        'Line 2
                        If line2FontStyle = "Bold" Then
                            DrawLabelText(g, line2Text, New Font("Segoe UI", CInt(line2FontSize), FontStyle.Bold), New RectangleF(0, CInt(line2Y), CSng(templateWidth), CInt(line2Height)), sf)
                        ElseIf line2FontStyle = "Regular" Then
                            DrawLabelText(g, line2Text, New Font("Segoe UI", CInt(line2FontSize), FontStyle.Regular), New RectangleF(0, CInt(line2Y), CSng(templateWidth), CInt(line2Height)), sf)
                        ElseIf line2FontStyle = "Italic" Then
                            DrawLabelText(g, line2Text, New Font("Segoe UI", CInt(line2FontSize), FontStyle.Italic), New RectangleF(0, CInt(line2Y), CSng(templateWidth), CInt(line2Height)), sf)
                        Else
                            DrawLabelText(g, line2Text, New Font("Segoe UI", CInt(line2FontSize), FontStyle.Bold), New RectangleF(0, CInt(line2Y), CSng(templateWidth), CInt(line2Height)), sf)
                        End If
                        ' The Graphics and StringFormat are released before saving, while the Font
                        ' objects have already been disposed by DrawLabelText.
                        g.Dispose()
                        sf.Dispose()

                        ' The label is stored as BMP bytes, and the export loop later reads it
                        ' back with Image.FromStream.
                        labelStream = New MemoryStream()
                        labelBitmap.Save(labelStream, Imaging.ImageFormat.Bmp)
                        labelBytes = labelStream.GetBuffer

                        ' This insert runs inside the same transaction and uses the same failure
                        ' handling as the blank inserts.
                        sql = "INSERT INTO TempBarcodes (BarcodeImage,Serial) VALUES (@Barcode, @Serial)"
                        Using cmd As New SqlCeCommand
                            With cmd
                                .Transaction = trans
                                .Connection = _sqlConnection
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Parameters.AddWithValue("@Barcode", labelBytes)
                                .Parameters.AddWithValue("@Serial", serial)
                            End With
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                                Try
                                    trans.Rollback()
                                    trans.Dispose()
                                    cmd.Dispose()
                                Catch ex2 As Exception
                                    trans.Dispose()
                                    cmd.Dispose()
                                    Me.Cursor = Cursors.Default
                                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Barcode Generate 1 RB")
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Return
                                End Try
                                If _sqlConnection.State = ConnectionState.Open Then
                                    _sqlConnection.Close()
                                End If
                                trans.Dispose()
                                cmd.Dispose()
                                Me.Cursor = Cursors.Default
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 1")
                                Return
                            End Try
                        End Using

                        ' The next label, or the trailing filler, takes the following serial.
                        serial += 1
                        ' The same SQL text is shared by both auto-save branches below, and each
                        ' branch runs only when AutoSaveCheckBox is checked.
                        sql = "INSERT INTO BarcodeAutoSaved (ProductId, BarcodeId) VALUES (@ProductId, @BarcodeId)"

                        'Save the product barcode once when every label carries the same number
                        If IncrementCheckBox.Checked = False And labelIndex = 1 Then
                            ' Without incrementing, every label of a row carries one number, so a
                            ' single mapping row is written, on the first label only. For example,
                            ' qty 5 with NextTrackId 200 gives five labels "A200" and one saved
                            ' row.
                            If AutoSaveCheckBox.Checked Then
                                Using cmd As New SqlCeCommand
                                    With cmd
                                        .Transaction = trans
                                        .Connection = _sqlConnection
                                        .CommandType = CommandType.Text
                                        .CommandText = sql
                                        .Parameters.AddWithValue("@ProductId", productId)
                                        .Parameters.AddWithValue("@BarcodeId", prefix & NextTrackId)
                                    End With
                                    Try
                                        cmd.ExecuteNonQuery()
                                    Catch ex As Exception
                                        Try
                                            trans.Rollback()
                                            trans.Dispose()
                                            cmd.Dispose()
                                        Catch ex2 As Exception
                                            trans.Dispose()
                                            cmd.Dispose()
                                            Me.Cursor = Cursors.Default
                                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Barcode Generate 1 RB")
                                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Return
                                        End Try
                                        If _sqlConnection.State = ConnectionState.Open Then
                                            _sqlConnection.Close()
                                        End If
                                        trans.Dispose()
                                        cmd.Dispose()
                                        Me.Cursor = Cursors.Default
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 1")
                                        Return
                                    End Try
                                End Using
                            End If
                        End If

                        'Save every barcode when each label gets its own number
                        If IncrementCheckBox.Checked AndAlso AutoSaveCheckBox.Checked Then
                            ' With incrementing on, each label has a distinct number, so a mapping
                            ' row is written per label.
                            Using cmd As New SqlCeCommand
                                With cmd
                                    .Transaction = trans
                                    .Connection = _sqlConnection
                                    .CommandType = CommandType.Text
                                    .CommandText = sql
                                    .Parameters.AddWithValue("@ProductId", productId)
                                    .Parameters.AddWithValue("@BarcodeId", prefix & NextTrackId)
                                End With
                                Try
                                    cmd.ExecuteNonQuery()
                                Catch ex As Exception
                                    Try
                                        trans.Rollback()
                                        trans.Dispose()
                                        cmd.Dispose()
                                    Catch ex2 As Exception
                                        trans.Dispose()
                                        cmd.Dispose()
                                        Me.Cursor = Cursors.Default
                                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Barcode Generate 1 RB")
                                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                        Return
                                    End Try
                                    If _sqlConnection.State = ConnectionState.Open Then
                                        _sqlConnection.Close()
                                    End If
                                    trans.Dispose()
                                    cmd.Dispose()
                                    Me.Cursor = Cursors.Default
                                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 1")
                                    Return
                                End Try
                            End Using
                        End If

                        ' With IncrementCheckBox checked, each label consumes a number. For
                        ' example, qty 3 starting at 100 prints 100, 101 and 102.
                        labelIndex += 1
                        If IncrementCheckBox.Checked Then
                            NextTrackId += 1
                        End If
                        ' The per-label bitmaps and stream are released on each pass, so memory
                        ' does not grow with the label count.
                        barcodeImage.Dispose()
                        labelBitmap.Dispose()
                        labelBytes = Nothing
                        labelStream.Dispose()
                    Else
                        ' This path resets the cursor and returns without rolling back or closing
                        ' the connection.
                        Me.Cursor = Cursors.Default
                        MessageBox.Show("Something Wrong Happened!! Invalid Barcode Type", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End If
                Catch ex As Exception
                    ' This outer handler covers the drawing, encoding and conversion failures
                    ' inside the label loop. Rollback errors are logged but do not stop the
                    ' cleanup that follows.
                    Try
                        trans.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(Strings.Left(ex2.ToString, 250), "Error", "Barcode Generate 3 RB")
                    End Try
                    trans.Dispose()
                    If _sqlConnection.State = ConnectionState.Open Then
                        _sqlConnection.Close()
                    End If
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Something Wrong Happened While Generating Barcodes!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Strings.Left is used here to cut the logged text to at most 250 characters.
                    DatabaseLogging.LogEvent(Strings.Left(ex.ToString, 250), "Error", "Barcode Generate 3")
                    Return
                End Try
            End While

            ' NextTrackId also advances once per row, on top of any per-label increments, so the
            ' next row never reuses this row's last number.
            NextTrackId += 1
        Next

        'Blank labels to fill the rest of the last sheet
        serial -= 1
        ' This pads the final page so every page has labelsPerPage rows to read. Example: 24 per
        ' page, PageCount 2, 3 blanks plus 30 labels leaves serial at 34. It becomes 33, then
        ' remaining = 48 − 33 = 15, then serial returns to 34, and fillers take serials 34 to 48.
        remaining = labelsPerPage * PageCount
        remaining = remaining - serial
        ' Restoring serial makes the first filler take the next unused position.
        serial += 1
        ' If the labels already fill or overflow PageCount pages, remaining is zero or negative
        ' and no filler is added.
        If remaining > 0 Then
            fillIndex = 1
            While fillIndex <= remaining
                ' Fillers are the same white template-sized bitmaps as the leading blanks.
                Dim fillBitmap As New Bitmap(CInt(templateWidth), CInt(templateHeight))
                Dim fillGraphics As Graphics = Graphics.FromImage(fillBitmap)
                fillGraphics.Clear(Color.White)
                Dim fillStream As New MemoryStream()
                fillBitmap.Save(fillStream, Imaging.ImageFormat.Bmp)
                Dim fillBytes As Byte() = fillStream.GetBuffer
                sql = "INSERT INTO TempBarcodes (BarcodeImage,Serial) VALUES (@Barcode, @Serial)"

                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = trans
                        .Connection = _sqlConnection
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Parameters.AddWithValue("@Barcode", fillBytes)
                        .Parameters.AddWithValue("@Serial", serial)
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            trans.Rollback()
                            trans.Dispose()
                            cmd.Dispose()
                        Catch ex2 As Exception
                            trans.Dispose()
                            cmd.Dispose()
                            Me.Cursor = Cursors.Default
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Barcode Generate 1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return
                        End Try
                        If _sqlConnection.State = ConnectionState.Open Then
                            _sqlConnection.Close()
                        End If
                        trans.Dispose()
                        cmd.Dispose()
                        Me.Cursor = Cursors.Default
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 1")
                        Return
                    End Try
                End Using

                serial += 1
                fillIndex += 1
                fillBitmap.Dispose()
            End While
        End If

        ' The UPDATE has no WHERE clause, so it sets BarcodeTrackId on every row of Trackers.
        sql = "Update Trackers set BarcodeTrackId = @BarcodeTrackId"
        Using cmd As New SqlCeCommand
            With cmd
                .Transaction = trans
                .Connection = _sqlConnection
                .CommandType = CommandType.Text
                .CommandText = sql
                ' NextTrackId - 1 is the stored value. Example: if rows used 100 and 101 without
                ' incrementing, NextTrackId is now 102 and 101 is stored.
                .Parameters.AddWithValue("@BarcodeTrackId", NextTrackId - 1)
            End With
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Try
                    trans.Rollback()
                    trans.Dispose()
                    cmd.Dispose()
                Catch ex2 As Exception
                    trans.Dispose()
                    cmd.Dispose()
                    Me.Cursor = Cursors.Default
                    DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Barcode Generate 2 RB")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End Try
                If _sqlConnection.State = ConnectionState.Open Then
                    _sqlConnection.Close()
                End If
                trans.Dispose()
                cmd.Dispose()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Barcode Generate 2")
                Return
            End Try
        End Using

        ' The commit makes the TempBarcodes rows readable by the export phase.
        ' CommitMode.Immediate flushes the changes to the database file during the commit.
        trans.Commit(CommitMode.Immediate)

        If _sqlConnection.State = ConnectionState.Open Then
            _sqlConnection.Close()
        End If

        ' From here on, rendering reads the committed rows back, page by page, in serial order.
        pageNo = 1
        Dim labelTable As New DataTable

        ' labelSerial runs across all pages. Page 1 reads serials 1 to labelsPerPage, and page 2
        ' continues from labelsPerPage + 1.
        labelSerial = 1
        labelIndex = 1
        reportFolder = String.Empty
        ' The PDF output folder is emptied once per run, so it holds only the pages produced now,
        ' named BarcodePage1.pdf and up.
        reportFolder = Path.Combine(Path.GetTempPath(), "ZalvoVia\ReportPrints")
        If Not Directory.Exists(reportFolder) Then
            Directory.CreateDirectory(reportFolder)
        Else
            Directory.Delete(reportFolder, True)
            Directory.CreateDirectory(reportFolder)
        End If

        ' The connection stays open across all page exports; each exit path below closes it.
        _sqlConnection.Open()

        ' PageCount decides how many PDFs are produced, independently of how many labels were
        ' generated.
        While pageNo <= PageCount
            labelIndex = 1
            labelFolder = String.Empty
            ' The image folder is wiped before each page, so the report for this page sees only
            ' this page's label1 to labelN files.
            labelFolder = Path.Combine(Path.GetTempPath(), "ZalvoVia\Labels")
            If Not Directory.Exists(labelFolder) Then
                Directory.CreateDirectory(labelFolder)
            Else
                Directory.Delete(labelFolder, True)
                Directory.CreateDirectory(labelFolder)
            End If

            'Export the label images of this page for the report
            While labelIndex <= labelsPerPage
                ' Each position looks up exactly one serial; a missing serial aborts the run with
                ' the rows already committed.
                Dim imageQuery As String = "Select BarcodeImage from TempBarcodes WHERE Serial = @Serial"
                Dim imageCommand As New SqlCeCommand(imageQuery, _sqlConnection)
                imageCommand.Parameters.AddWithValue("Serial", labelSerial)
                reader = imageCommand.ExecuteReader()
                If reader.Read() Then
                    imageBytes = CType(reader("BarcodeImage"), Byte())
                    ' The image is decoded from the stored bytes and re-saved to disk, because the
                    ' report loads label images from files.
                    If imageBytes IsNot Nothing Then
                        Using imageStream As New MemoryStream(imageBytes, 0, imageBytes.Length)
                            imageStream.Write(imageBytes, 0, imageBytes.Length)
                            Dim sourceImage As Image = Image.FromStream(imageStream, True)
                            Dim labelImage As New Bitmap(sourceImage)
                            ' The file name uses the position on the page, not the serial, which
                            ' is how the report template finds the image for each cell.
                            labelImage.Save(labelFolder & "\label" & labelIndex.ToString & ".jpg")
                            labelImage.Dispose()
                            sourceImage.Dispose()
                            ' labelSerial advances only after an image is written.
                            labelSerial += 1
                        End Using
                    End If
                Else
                    ' The cursor and connection are handled here because this return skips the
                    ' normal cleanup at the end.
                    Me.Cursor = Cursors.Default
                    MessageBox.Show("Invalid Barcode Data Found!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    reader.Close()
                    _sqlConnection.Close()
                    Return
                End If
                reader.Close()
                labelIndex += 1
            End While

            Try
                ' A fresh LocalReport is built for every page, so each render picks up the images
                ' just written.
                report = New LocalReport()
                ' External images must be enabled, or the report cannot load the label files from
                ' disk.
                report.EnableExternalImages = True
                ' Each template has its own embedded RDLC with a matching grid of image cells.
                Select Case templateName
                    Case "48 Labels (48 x 24 mm)"
                        report.ReportEmbeddedResource = "ZalvoVia.rpt48L.rdlc"
                    Case "24 Labels (64 x 34 mm)"
                        report.ReportEmbeddedResource = "ZalvoVia.rpt24L.rdlc"
                    Case "12 Labels (100 x 44 mm)"
                        report.ReportEmbeddedResource = "ZalvoVia.rpt12L.rdlc"
                    Case "65 Labels (38 x 21 mm)"
                        report.ReportEmbeddedResource = "ZalvoVia.rpt65L.rdlc"
                End Select

                ' The trailing backslash lets the report join the folder and the label file names
                ' directly.
                imagePathParam = New ReportParameter("ImagePath", labelFolder & "\")
                reportParams = New ReportParameter(0) {}
                reportParams(0) = imagePathParam
                report.SetParameters(reportParams)

                ' The PDF bytes are written to disk under a name that carries the page number.
                fileName = "BarcodePage" & CStr(pageNo) & ".pdf"
                ' Rendering happens before the next page overwrites the image folder, so each PDF
                ' holds only its own page's labels.
                pdfBytes = report.Render("PDF")
                Using fs As New FileStream(reportFolder & "\" & fileName, FileMode.Create)
                    fs.Write(pdfBytes, 0, pdfBytes.Length)
                End Using
                pdfBytes = Nothing
                report.Dispose()
            Catch ex As Exception
                ' This failure leaves any PDFs already written for earlier pages in the output
                ' folder.
                _sqlConnection.Close()
                Me.Cursor = Cursors.Default
                MessageBox.Show("Something Wrong Happened While Generating Barcodes!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try

            ' The outer loop ends once every one of the PageCount pages has been rendered.
            pageNo += 1
        End While

        ' The connection is released before the preview form is shown.
        _sqlConnection.Close()
        ' After the loop, pageNo is one past the last rendered page. For example, it holds 3 after
        ' two pages.
        DashboardForm.DocumentType = CStr(pageNo)

        ' The preview form is shown only when it is not already open, with DashboardForm as its
        ' owner.
        If Not PreviewForm.Visible Then
            PreviewForm.Show(DashboardForm)
        End If

        Me.Cursor = Cursors.Default
        ' The form closes only after all pages have been written.
        Close()
    End Sub

    ''' <summary>
    ''' The Using block disposes the font passed in, so every caller must supply a new Font per call
    ''' and must not use it again afterwards.
    ''' </summary>
    Private Sub DrawLabelText(g As Graphics, text As String, textFont As Font, area As RectangleF, sf As StringFormat)
        Using textFont
            g.DrawString(text, textFont, Brushes.Black, area, sf)
        End Using
    End Sub

End Class
