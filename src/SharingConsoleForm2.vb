' On load, reads feature rows from the local SQL Server Compact database, adds display columns for
' points, time left and status, and binds them to a grid with each feature's description shown as
' preview text. It then AES-encrypts the dashboard's licence user id, Base64-encodes and
' URL-escapes it, and appends it to the share URL as a query parameter. That URL is rendered as a
' QR code, so the URL must be complete before GenerateQRCode runs.
Imports System.Data.SqlServerCe
Imports System.Security.Cryptography
Imports QRCoder
Imports System.IO

Public Class SharingConsoleForm2
    Private connstr As String = BillingData.GetConnectionString()
    Private Conn As New SqlCeConnection(connstr)
    Dim DTFeatures As New DataTable("Features")
    Private OnlineShareURL As String = "https://vendor.example"
    Dim secretKey As String = "YOUR_SECRET_KEY"
    Private Sub SharingConsoleForm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshFeatureData()
        ' The &= appends the query string to whatever the field holds at that moment.
        OnlineShareURL &= "/share?param=" & Uri.EscapeDataString(EncryptToBase64(My.Forms.DashboardForm.LicenseUserId, secretKey))
        GenerateQRCode()
    End Sub
    Private Sub GenerateQRCode()
        Dim textToEncrypt As String = OnlineShareURL
        Dim qrGenerator As New QRCodeGenerator()
        ' ECC level Q lets the code still be read with about a quarter of it damaged.
        Dim qrCodeData As QRCoder.QRCodeData = qrGenerator.CreateQrCode(textToEncrypt, QRCodeGenerator.ECCLevel.Q, False, False)
        Dim qrCode As New QRCode(qrCodeData)
        Dim qrCodeImage As Bitmap = qrCode.GetGraphic(20)
        ' GetGraphic(20) draws each module 20 pixels wide, and the image is then scaled down to
        ' fit 140 by 140.
        qrCodeImage = AppUtilities.ScaleImageProportionally(qrCodeImage, 140, 140)
        Me.QrPictureBox.BackgroundImage = qrCodeImage
    End Sub
    Private Sub RefreshFeatureData()
        Dim sql As String = "Select * from LiteFeatures"
        Using sqlconn As New SqlCeConnection(connstr)
            Using da As New SqlCeCommand(sql, sqlconn)
                Using adapter As New SqlCeDataAdapter(da)
                    DTFeatures = New DataTable
                    adapter.Fill(DTFeatures)
                End Using
            End Using
        End Using
        ' Columns are added only when the query did not return them, since adding a duplicate name
        ' throws.
        If Not DTFeatures.Columns.Contains("NewPointsNeeded") Then
            DTFeatures.Columns.Add("NewPointsNeeded", GetType(String))
        End If
        If Not DTFeatures.Columns.Contains("TimeLeft") Then
            DTFeatures.Columns.Add("TimeLeft", GetType(String))
        End If
        If Not DTFeatures.Columns.Contains("Status") Then
            DTFeatures.Columns.Add("Status", GetType(String))
        End If
        ' RowIndex advances with the For Each, so Rows(RowIndex) is always the same row as row.
        Dim RowIndex As Integer = 0
        For Each row As DataRow In DTFeatures.Rows
            DTFeatures.Rows(RowIndex)("NewPointsNeeded") = "Points: " & row("PointsNeeded").ToString
            If row("IsActive") Then
                DTFeatures.Rows(RowIndex)("Status") = "ACTIVATED"
            Else
                ' Example: StartDate on the 1st and ExpireAfter "30" gives expiry on the 31st; Val
                ' turns non-numeric text into 0, so expiry equals the start date.
                Dim expiryDate As Date = CDate(DTFeatures.Rows(RowIndex)("StartDate")).AddDays(Val(row("ExpireAfter")))
                Dim timeLeft = expiryDate - Now
                ' Days counts whole days only, so 12 hours remaining gives 0 and the feature shows
                ' EXPIRED.
                If timeLeft.Days > 0 Then
                    DTFeatures.Rows(RowIndex)("Status") = "AVAILABLE"
                    DTFeatures.Rows(RowIndex)("TimeLeft") = "Time Left: " & timeLeft.Days & " day(s)"
                Else
                    DTFeatures.Rows(RowIndex)("Status") = "EXPIRED"
                    DTFeatures.Rows(RowIndex)("TimeLeft") = ""
                End If
            End If
            RowIndex += 1
        Next

        FeaturesView.OptionsView.ShowPreview = True
        FeaturesView.PreviewFieldName = "Description"


        FeaturesGrid.DataSource = DTFeatures
    End Sub
    ''' <summary>
    ''' Key and IV are both derived from the same secret and salt, so the same text always encrypts
    ''' to the same output.
    ''' </summary>
    Public Function EncryptToBase64(ByVal plainText As String, ByVal secretKey As String) As String
        Dim dataToEncrypt As Byte() = System.Text.Encoding.Unicode.GetBytes(plainText)
        Using aesAlg As Aes = Aes.Create()
            Dim deriveBytes As Rfc2898DeriveBytes = New Rfc2898DeriveBytes(secretKey, System.Text.Encoding.UTF8.GetBytes("YOUR_SALT_HERE"))
            aesAlg.Key = deriveBytes.GetBytes(32)
            aesAlg.IV = deriveBytes.GetBytes(16)
            Using msEncrypt As MemoryStream = New MemoryStream()
                Using csEncrypt As CryptoStream = New CryptoStream(msEncrypt, aesAlg.CreateEncryptor(), CryptoStreamMode.Write)
                    csEncrypt.Write(dataToEncrypt, 0, dataToEncrypt.Length)
                    ' Close flushes the final padded block before the memory stream is read.
                    csEncrypt.Close()
                End Using
                plainText = Convert.ToBase64String(msEncrypt.ToArray())
            End Using
        End Using

        Return plainText
    End Function
End Class
