Partial Public Class ProductEntryForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend WithEvents lets any method with a Handles clause naming a field get that field's
    ''' events. Putting a new control in the field moves those handlers to the new control. Renaming
    ''' a field breaks every Handles clause that names it.
    ''' </summary>
    Friend WithEvents Cmbuom As System.Windows.Forms.ComboBox
    Friend WithEvents TxtOpStockVal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkTracking As System.Windows.Forms.CheckBox
    Friend WithEvents ChkInternal As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorPrint As System.Windows.Forms.PictureBox
    Friend WithEvents ChkOneClick As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorOpStockVal As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorOpStock As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Short names such as Button and Panel need System.Windows.Forms imported for the whole
    ''' project. They mean the same types as the fully qualified names.
    ''' </summary>
    Friend WithEvents BtnGenerateBarcode As Button
    Friend WithEvents BtnImage As Button
    Friend WithEvents PanelImage As Panel
    Friend WithEvents BtnUpload As Button
    Friend WithEvents BtnVideoDevice As Button
    Friend WithEvents ImageProfile As PictureBox
    ''' <summary>
    ''' This type comes from the AForge.Controls assembly, so the project must reference it.
    ''' </summary>
    Friend WithEvents VideoSourcePlayer1 As AForge.Controls.VideoSourcePlayer
    Friend WithEvents BtnCapture As Button
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents BtnImageSave As Button
    Friend WithEvents BtnImageDelete As Button
    ''' <summary>
    ''' This close control is a PictureBox, not a Button. It cannot take focus, so Tab and Enter
    ''' cannot reach it. Click handlers on it get no Button behaviour.
    ''' </summary>
    Friend WithEvents BtnImageClose As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BtnCancel As Button
    Friend WithEvents Label31 As Label
    Friend WithEvents BtnBarcodeClose As PictureBox
    Friend WithEvents Label33 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents PanelBarcode As Panel
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents GroupBoxTemplates As GroupBox
    Friend WithEvents BtnTemplates As Button
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents BtnGenerate As Button
    Friend WithEvents CmbTemplate As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents TxtLine2 As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents TxtHeader As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents ChkIncrement As CheckBox
    Friend WithEvents TxtLine1 As TextBox
    Friend WithEvents TxtFrom As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents ChkAutoSave As CheckBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TxtProductCode As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents ErrorCode As System.Windows.Forms.PictureBox
    Friend WithEvents TxtZplQty As System.Windows.Forms.TextBox
    Friend WithEvents LblZplQty As System.Windows.Forms.Label
    Friend WithEvents CmbProductType As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TxtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents LblBarcode As System.Windows.Forms.Label
    Friend WithEvents ImageCatalog As System.Windows.Forms.PictureBox
    Friend WithEvents ChkPrintExpiry As System.Windows.Forms.CheckBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TxtCess As System.Windows.Forms.TextBox
    Friend WithEvents CmbLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents ImageCapture As System.Windows.Forms.PictureBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
End Class
