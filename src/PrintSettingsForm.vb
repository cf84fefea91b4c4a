' Declares the child controls and a few private working fields of PrintSettingsForm, a Windows
' Form whose designer-generated class keeps one Friend WithEvents field per control so that
' handlers can be bound with Handles clauses. The fields are grouped by section: company profile
' images, reset options, users, billing toggles, taxation, document number sequences, printing,
' backup folders and cloud sync, and SMS options. The compiler skips every declaration between #If
' False and #End If, so the only control fields this file adds to the built class are
' backupSyncIntervalCombo and smsTimer, beside _components and the private working fields. No line
' here creates a control, so each field is Nothing until it is assigned, and a member call through
' it before then throws NullReferenceException.
Imports System.Data.SqlServerCe
Imports System.Management
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' A WithEvents field compiles to a property. Assigning a new control to it detaches every
    ''' Handles handler from the old control and attaches it to the new one, and assigning Nothing
    ''' detaches them all. A ToolStripMenuItem raises Click when it is chosen with the mouse or
    ''' keyboard and also when PerformClick is called from code, so a Click handler cannot tell
    ''' which of these happened.
    ''' </summary>
    Friend WithEvents billingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents profileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents printingMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents smsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents emailMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents biometricMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents usersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents resetMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' expiryDateButton and androidAppButton are plain Buttons. Click is raised by a mouse click,
    ''' by Enter or Space while the button has focus, and by PerformClick.
    ''' </summary>
    Friend WithEvents expiryDateButton As System.Windows.Forms.Button
    Friend WithEvents androidAppButton As System.Windows.Forms.Button
    ''' <summary>
    ''' lblcompanyemail and lblcompanygstin are Labels, so the user cannot edit them. Setting Text
    ''' from code raises TextChanged, and with AutoSize True a long value widens the label instead
    ''' of wrapping it.
    ''' </summary>
    Friend WithEvents lblcompanyemail As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel raises LinkClicked only when the click lands inside a link area, which by
    ''' default spans the whole text. Setting LinkVisited changes only the drawing colour and not
    ''' what a click does.
    ''' </summary>
    Friend WithEvents LinkCompanyProfileSignature As System.Windows.Forms.LinkLabel
    Friend WithEvents linkCompanyProfileLogo As System.Windows.Forms.LinkLabel
    Friend WithEvents groupBoxCompanySignature As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the Image it showed before. Each
    ''' replaced logo or signature bitmap stays alive until it is disposed separately.
    ''' </summary>
    Friend WithEvents imageSignature As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A GroupBox shows its Text as a caption and is the shared parent of its children. Hiding or
    ''' disabling it hides or disables every control inside it.
    ''' </summary>
    Friend WithEvents groupBoxCompanyLogo As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' When Image is Nothing, the PictureBox paints only its background, so clearing the logo needs
    ''' no placeholder image.
    ''' </summary>
    Friend WithEvents imageLogo As System.Windows.Forms.PictureBox
    Friend WithEvents linkCompanyProfileTax As System.Windows.Forms.LinkLabel
    Friend WithEvents lblcompanygstin As System.Windows.Forms.Label
    ''' <summary>
    ''' Section panels such as panelReset, panelUsers, panelSms, panelTaxation and panelSequences
    ''' are switched by their Visible property. A control inside a hidden panel reports Visible as
    ''' False even after its own Visible has been set to True.
    ''' </summary>
    Friend WithEvents panelReset As System.Windows.Forms.Panel
    ''' <summary>
    ''' The numbered Labels say nothing about their role through their names. When changing a
    ''' caption, look for the field name rather than for the visible text.
    ''' </summary>
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents label44 As System.Windows.Forms.Label
    Friend WithEvents label54 As System.Windows.Forms.Label
    Friend WithEvents label56 As System.Windows.Forms.Label
    Friend WithEvents label57 As System.Windows.Forms.Label
    ''' <summary>
    ''' WinForms unchecks the other RadioButtons that share a parent when one of them is checked. If
    ''' these three share one container, only one reset scope can be selected at a time.
    ''' </summary>
    Friend WithEvents rbResetExceptSettingsItemClient As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' When the selection moves from one RadioButton to another, CheckedChanged fires on both: once
    ''' for the button that turns off and once for the one that turns on. A handler must test
    ''' Checked before it acts.
    ''' </summary>
    Friend WithEvents rbResetExceptSettingsItem As System.Windows.Forms.RadioButton
    Friend WithEvents rbResetExceptSettings As System.Windows.Forms.RadioButton
    Friend WithEvents btnResetStart As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblPrimaryBrowse and lblSecondaryBrowse are Labels, so they raise Click, not LinkClicked.
    ''' </summary>
    Friend WithEvents lblPrimaryBrowse As System.Windows.Forms.Label
    Friend WithEvents lblSecondaryBrowse As System.Windows.Forms.Label
    Friend WithEvents LinkBackupRestore As System.Windows.Forms.LinkLabel
    Friend WithEvents panelUsers As System.Windows.Forms.Panel
    Friend WithEvents linkUserTool As System.Windows.Forms.LinkLabel
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents label58 As System.Windows.Forms.Label
    Friend WithEvents label59 As System.Windows.Forms.Label
    Friend WithEvents label52 As System.Windows.Forms.Label
    Friend WithEvents label50 As System.Windows.Forms.Label
    Friend WithEvents label49 As System.Windows.Forms.Label
    Friend WithEvents label48 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    ''' <summary>
    ''' This field and the other chk-, Img- and toggle-named controls declared As Button
    ''' (chkBillingSerialTextbox, chkTaxationEnableCess, chkprintinggenprintposbill,
    ''' ImgGeneralTaskConfirmation and the like) have no Checked property and no CheckedChanged
    ''' event. Reacting to them means handling Click, and their on or off state must be kept
    ''' somewhere other than the control.
    ''' </summary>
    Friend WithEvents chkbillingsalepricechange As System.Windows.Forms.Button
    Friend WithEvents panel14 As System.Windows.Forms.Panel
    Friend WithEvents label65 As System.Windows.Forms.Label
    Friend WithEvents label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents label69 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents panel16 As System.Windows.Forms.Panel
    Friend WithEvents chkBillingSerialTextbox As System.Windows.Forms.Button
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents label73 As System.Windows.Forms.Label
    Friend WithEvents panel17 As System.Windows.Forms.Panel
    Friend WithEvents label74 As System.Windows.Forms.Label
    Friend WithEvents label75 As System.Windows.Forms.Label
    Friend WithEvents label76 As System.Windows.Forms.Label
    Friend WithEvents panel18 As System.Windows.Forms.Panel
    Friend WithEvents chkbillingallowdecimal As System.Windows.Forms.Button
    Friend WithEvents label77 As System.Windows.Forms.Label
    Friend WithEvents label78 As System.Windows.Forms.Label
    Friend WithEvents label79 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents chkBillingItemImage As System.Windows.Forms.Button
    Friend WithEvents label80 As System.Windows.Forms.Label
    Friend WithEvents label81 As System.Windows.Forms.Label
    Friend WithEvents label82 As System.Windows.Forms.Label
    Friend WithEvents panel20 As System.Windows.Forms.Panel
    Friend WithEvents chkBillingQuickBilling As System.Windows.Forms.Button
    Friend WithEvents label83 As System.Windows.Forms.Label
    Friend WithEvents label84 As System.Windows.Forms.Label
    Friend WithEvents label85 As System.Windows.Forms.Label
    Friend WithEvents panel21 As System.Windows.Forms.Panel
    ''' <summary>
    ''' SelectedIndex is -1 and SelectedItem is Nothing while nothing is chosen. SelectedItem is
    ''' typed Object, so it must be converted before it is compared with a String or a number.
    ''' </summary>
    Friend WithEvents cmbBillingEngine As System.Windows.Forms.ComboBox
    Friend WithEvents label86 As System.Windows.Forms.Label
    Friend WithEvents label87 As System.Windows.Forms.Label
    Friend WithEvents label88 As System.Windows.Forms.Label
    Friend WithEvents panel12 As System.Windows.Forms.Panel
    Friend WithEvents chkBillingDocumentType As System.Windows.Forms.Button
    Friend WithEvents label89 As System.Windows.Forms.Label
    Friend WithEvents label90 As System.Windows.Forms.Label
    Friend WithEvents label91 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents chkbillingautosavedelterms As System.Windows.Forms.Button
    Friend WithEvents label92 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents label95 As System.Windows.Forms.Label
    Friend WithEvents label96 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents panel24 As System.Windows.Forms.Panel
    Friend WithEvents label98 As System.Windows.Forms.Label
    Friend WithEvents label99 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Setting SelectedIndex to a value outside -1 to Items.Count - 1 throws
    ''' ArgumentOutOfRangeException. Setting SelectedItem to an object that is not in Items leaves
    ''' the current selection unchanged.
    ''' </summary>
    Friend WithEvents cmbbillingsalelinking As System.Windows.Forms.ComboBox
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents label102 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents panel26 As System.Windows.Forms.Panel
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents panel27 As System.Windows.Forms.Panel
    Friend WithEvents chkbillingpurchasesaleprice As System.Windows.Forms.Button
    Friend WithEvents label107 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents label111 As System.Windows.Forms.Label
    Friend WithEvents label112 As System.Windows.Forms.Label
    Friend WithEvents label113 As System.Windows.Forms.Label
    Friend WithEvents label114 As System.Windows.Forms.Label
    Friend WithEvents panelSms As System.Windows.Forms.Panel
    Friend WithEvents linkSmsTool As System.Windows.Forms.LinkLabel
    Friend WithEvents label130 As System.Windows.Forms.Label
    Friend WithEvents label131 As System.Windows.Forms.Label
    Friend WithEvents panelTaxation As System.Windows.Forms.Panel
    Friend WithEvents label153 As System.Windows.Forms.Label
    Friend WithEvents label154 As System.Windows.Forms.Label
    Friend WithEvents panel41 As System.Windows.Forms.Panel
    Friend WithEvents label170 As System.Windows.Forms.Label
    Friend WithEvents label171 As System.Windows.Forms.Label
    Friend WithEvents label172 As System.Windows.Forms.Label
    Friend WithEvents panel42 As System.Windows.Forms.Panel
    Friend WithEvents label173 As System.Windows.Forms.Label
    Friend WithEvents label174 As System.Windows.Forms.Label
    Friend WithEvents label175 As System.Windows.Forms.Label
    Friend WithEvents panel43 As System.Windows.Forms.Panel
    Friend WithEvents label176 As System.Windows.Forms.Label
    Friend WithEvents label177 As System.Windows.Forms.Label
    Friend WithEvents label178 As System.Windows.Forms.Label
    Friend WithEvents panel44 As System.Windows.Forms.Panel
    Friend WithEvents label179 As System.Windows.Forms.Label
    Friend WithEvents label180 As System.Windows.Forms.Label
    Friend WithEvents label181 As System.Windows.Forms.Label
    Friend WithEvents label132 As System.Windows.Forms.Label
    Friend WithEvents label135 As System.Windows.Forms.Label
    Friend WithEvents chkTaxationEnableCess As System.Windows.Forms.Button
    Friend WithEvents panelSequences As System.Windows.Forms.Panel
    Friend WithEvents label136 As System.Windows.Forms.Label
    Friend WithEvents label137 As System.Windows.Forms.Label
    ''' <summary>
    ''' Sequences section. Each GroupBox covers one document type and holds the same set of parts: a
    ''' number-format ComboBox, a sample Label, a sequence TextBox, two error PictureBoxes and a
    ''' monthly-reset CheckBox.
    ''' </summary>
    Friend WithEvents groupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The sample Labels (lblgstinvidsample, lblinvidsample, lblsalereturnidsample,
    ''' lblQuotIdSample, lblPinvIdSample, lblRecIdSample, lblsaleorderidsample) only display text.
    ''' Assigning their Text raises no input event, so they can be refreshed from any handler
    ''' without looping back into it.
    ''' </summary>
    Friend WithEvents lblgstinvidsample As System.Windows.Forms.Label
    ''' <summary>
    ''' The error PictureBoxes come in pairs for each document type, one ending in Seq and one
    ''' ending in NoFormat. Each has its own Visible setting, so both members of a pair can be shown
    ''' at once.
    ''' </summary>
    Friend WithEvents errorGstInvSeq As System.Windows.Forms.PictureBox
    Friend WithEvents errorGstInvNoFormat As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' CheckBox.CheckedChanged also fires when Checked is set from code, but only if the value
    ''' actually changes. Setting it to the value it already has raises nothing.
    ''' </summary>
    Friend WithEvents chkGstInvSeqResetMonthly As System.Windows.Forms.CheckBox
    Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblinvidsample As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is never Nothing, and an empty box returns "". Converting that value with
    ''' CInt("") throws InvalidCastException. TextChanged fires on every keystroke and again
    ''' whenever code assigns a different Text, so a handler that writes back to Text re-enters
    ''' itself unless it guards against that.
    ''' </summary>
    Friend WithEvents txtinvseq As System.Windows.Forms.TextBox
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents ErrorInvSeq As System.Windows.Forms.PictureBox
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents errorInvNoFormat As System.Windows.Forms.PictureBox
    Friend WithEvents chkInvSeqResetMonthly As System.Windows.Forms.CheckBox
    Friend WithEvents groupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblsalereturnidsample As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    ''' <summary>
    ''' MaxLength limits only what the user types or pastes. Text assigned from code can be longer
    ''' than MaxLength.
    ''' </summary>
    Friend WithEvents txtsalereturnseq As System.Windows.Forms.TextBox
    Friend WithEvents label150 As System.Windows.Forms.Label
    Friend WithEvents ErrorSaleReturnSeq As System.Windows.Forms.PictureBox
    Friend WithEvents label151 As System.Windows.Forms.Label
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents ErrorSaleReturnNoFormat As System.Windows.Forms.PictureBox
    Friend WithEvents chksalereturnseqresetmonthly As System.Windows.Forms.CheckBox
    Friend WithEvents groupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblQuotIdSample As System.Windows.Forms.Label
    Friend WithEvents Label156 As System.Windows.Forms.Label
    Friend WithEvents txtquotseq As System.Windows.Forms.TextBox
    Friend WithEvents label161 As System.Windows.Forms.Label
    Friend WithEvents errorQuotSeq As System.Windows.Forms.PictureBox
    Friend WithEvents label162 As System.Windows.Forms.Label
    Friend WithEvents label163 As System.Windows.Forms.Label
    Friend WithEvents errorQuotNoFormat As System.Windows.Forms.PictureBox
    Friend WithEvents chkQuotSeqResetMonthly As System.Windows.Forms.CheckBox
    Friend WithEvents groupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPinvIdSample As System.Windows.Forms.Label
    Friend WithEvents label165 As System.Windows.Forms.Label
    Friend WithEvents label166 As System.Windows.Forms.Label
    Friend WithEvents errorPinvSeq As System.Windows.Forms.PictureBox
    Friend WithEvents label167 As System.Windows.Forms.Label
    Friend WithEvents label168 As System.Windows.Forms.Label
    Friend WithEvents errorPinvNoFormat As System.Windows.Forms.PictureBox
    Friend WithEvents chkPinvSeqResetMonthly As System.Windows.Forms.CheckBox
    Friend WithEvents groupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents lblRecIdSample As System.Windows.Forms.Label
    Friend WithEvents label187 As System.Windows.Forms.Label
    Friend WithEvents label188 As System.Windows.Forms.Label
    Friend WithEvents errorRecSeq As System.Windows.Forms.PictureBox
    Friend WithEvents label189 As System.Windows.Forms.Label
    Friend WithEvents label190 As System.Windows.Forms.Label
    Friend WithEvents errorRecNoFormat As System.Windows.Forms.PictureBox
    Friend WithEvents chkRecSeqResetMonthly As System.Windows.Forms.CheckBox
    Friend WithEvents errorDelChallanSeq As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Checked is False until it is set, so a monthly-reset option that is read before any value
    ''' has been loaded into it reads as off.
    ''' </summary>
    Friend WithEvents chkDelChallanSeqResetMonthly As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Printing section. The general, document and printer sub-panels (panelPrintingGeneral,
    ''' PanelPrintingDocument, panelPrintingPrinters) are declared in this part alongside their row
    ''' panels.
    ''' </summary>
    Friend WithEvents panelPrinting As System.Windows.Forms.Panel
    Friend WithEvents label169 As System.Windows.Forms.Label
    Friend WithEvents label182 As System.Windows.Forms.Label
    Friend WithEvents panel30 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Multiline is False by default, so pressing Enter adds no line break to the watermark text.
    ''' </summary>
    Friend WithEvents txtPrintingGenWatermark As System.Windows.Forms.TextBox
    Friend WithEvents label200 As System.Windows.Forms.Label
    Friend WithEvents label201 As System.Windows.Forms.Label
    Friend WithEvents label202 As System.Windows.Forms.Label
    Friend WithEvents panel31 As System.Windows.Forms.Panel
    ''' <summary>
    ''' linkPrintingPrinters, documentLinkLabel and generalLinkLabel are plain Labels, not
    ''' LinkLabels, so a handler for them must use Click. The same holds for linkSmsMisc,
    ''' linkSmsCrm, linkSmsStaff, linkSmsSale and linkPrintingDocPrintSetup.
    ''' </summary>
    Friend WithEvents linkPrintingPrinters As System.Windows.Forms.Label
    ''' <summary>
    ''' VB identifiers ignore case, so panelPrintingGeneral and PanelPrintingDocument differ from a
    ''' lower-case spelling in appearance only. Adding a field such as panelprintinggeneral would
    ''' clash with this one.
    ''' </summary>
    Friend WithEvents panelPrintingGeneral As System.Windows.Forms.Panel
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents chkprintinggenprintposbill As System.Windows.Forms.Button
    Friend WithEvents chkprintinggenprintpreview As System.Windows.Forms.Button
    Friend WithEvents txtprintinggenauthtext As System.Windows.Forms.TextBox
    Friend WithEvents chkprintinggenprintreceipt As System.Windows.Forms.Button
    ''' <summary>
    ''' With DropDownStyle set to DropDown, the user can type a value that is not in Items. In that
    ''' case Text holds the typed value while SelectedIndex is -1 and SelectedItem is Nothing.
    ''' </summary>
    Friend WithEvents cmbprintinggenbarcodeengine As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' btnPrintingDocPrintSize, btnPrintingQRCodeSetup and btnRewardProgram are LinkLabels despite
    ''' their btn prefix. A LinkClicked handler for them takes LinkLabelLinkClickedEventArgs. A
    ''' handler bound with Handles to Click also works, because LinkLabel inherits Click from
    ''' Control.
    ''' </summary>
    Friend WithEvents btnPrintingDocPrintSize As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Printer choices are ComboBoxes. A printer name kept as text can be saved and shown even when
    ''' no printer by that name is installed at the time.
    ''' </summary>
    Friend WithEvents panelPrintingPrinters As System.Windows.Forms.Panel
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents PanelPrintingDocument As System.Windows.Forms.Panel
    Friend WithEvents Panel40 As System.Windows.Forms.Panel
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents Label198 As System.Windows.Forms.Label
    Friend WithEvents Panel50 As System.Windows.Forms.Panel
    Friend WithEvents Label214 As System.Windows.Forms.Label
    Friend WithEvents Label244 As System.Windows.Forms.Label
    Friend WithEvents Label246 As System.Windows.Forms.Label
    Friend WithEvents chkPrintingDocAmtPaid As System.Windows.Forms.Button
    Friend WithEvents label247 As System.Windows.Forms.Label
    Friend WithEvents label248 As System.Windows.Forms.Label
    Friend WithEvents label249 As System.Windows.Forms.Label
    Friend WithEvents panel53 As System.Windows.Forms.Panel
    Friend WithEvents label250 As System.Windows.Forms.Label
    Friend WithEvents label251 As System.Windows.Forms.Label
    Friend WithEvents label252 As System.Windows.Forms.Label
    Friend WithEvents panel54 As System.Windows.Forms.Panel
    Friend WithEvents chkPrintingDocStaffName As System.Windows.Forms.Button
    Friend WithEvents label253 As System.Windows.Forms.Label
    Friend WithEvents label254 As System.Windows.Forms.Label
    Friend WithEvents label255 As System.Windows.Forms.Label
    Friend WithEvents cmbPrinterA4 As System.Windows.Forms.ComboBox
    Friend WithEvents panel39 As System.Windows.Forms.Panel
    Friend WithEvents cmbPrinterPos As System.Windows.Forms.ComboBox
    Friend WithEvents label199 As System.Windows.Forms.Label
    Friend WithEvents label203 As System.Windows.Forms.Label
    Friend WithEvents label213 As System.Windows.Forms.Label
    Friend WithEvents Label238 As System.Windows.Forms.Label
    ''' <summary>
    ''' FolderBrowserDialog.ShowDialog returns DialogResult.OK only when a folder is confirmed. On
    ''' cancel, SelectedPath keeps whatever value it held before.
    ''' </summary>
    Friend WithEvents primaryFolder As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' Each FolderBrowserDialog is kept in a field and reused, and SelectedPath is preselected when
    ''' the dialog opens. The last folder confirmed through primaryFolder or secondaryFolder is
    ''' therefore where that dialog starts the next time ShowDialog is called.
    ''' </summary>
    Friend WithEvents secondaryFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents panel28 As System.Windows.Forms.Panel
    Friend WithEvents label38 As System.Windows.Forms.Label
    Friend WithEvents label110 As System.Windows.Forms.Label
    Friend WithEvents groupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Click is not raised while Enabled is False, and PerformClick does nothing then either, so
    ''' disabling btnSaveSeq blocks a save from the mouse, from the keyboard and from code that
    ''' calls PerformClick.
    ''' </summary>
    Friend WithEvents btnSaveSeq As System.Windows.Forms.Button
    Friend WithEvents linkResetSequences As System.Windows.Forms.LinkLabel
    Friend WithEvents label148 As System.Windows.Forms.Label
    Friend WithEvents linkPrintingDocPrintSetup As System.Windows.Forms.Label
    Friend WithEvents chkPrintingDocClientBal As System.Windows.Forms.Button
    Friend WithEvents chkPrintingDocSPrintType As System.Windows.Forms.Button
    Friend WithEvents chkPrintingDocMrpCol As System.Windows.Forms.Button
    Friend WithEvents chkPrintingDocMrpDisc As System.Windows.Forms.Button
    Friend WithEvents chkPrintingGenPrintMultiLanguage As System.Windows.Forms.Button
    Friend WithEvents label133 As System.Windows.Forms.Label
    Friend WithEvents label138 As System.Windows.Forms.Label
    Friend WithEvents label143 As System.Windows.Forms.Label
    Friend WithEvents PanelPrintingTerms As System.Windows.Forms.Panel
    Friend WithEvents linkPoSDocumentPrintTool As System.Windows.Forms.LinkLabel
    Friend WithEvents label155 As System.Windows.Forms.Label
    Friend WithEvents label186 As System.Windows.Forms.Label
    Friend WithEvents panel38 As System.Windows.Forms.Panel
    Friend WithEvents chkPrintingDocSPrintDesc As System.Windows.Forms.Button
    Friend WithEvents label191 As System.Windows.Forms.Label
    Friend WithEvents label210 As System.Windows.Forms.Label
    Friend WithEvents label212 As System.Windows.Forms.Label
    Friend WithEvents label239 As System.Windows.Forms.Label
    Friend WithEvents label240 As System.Windows.Forms.Label
    Friend WithEvents label241 As System.Windows.Forms.Label
    Friend WithEvents label242 As System.Windows.Forms.Label
    Friend WithEvents label243 As System.Windows.Forms.Label
    Friend WithEvents label256 As System.Windows.Forms.Label
    Friend WithEvents label257 As System.Windows.Forms.Label
    Friend WithEvents label258 As System.Windows.Forms.Label
    Friend WithEvents panel57 As System.Windows.Forms.Panel
    Friend WithEvents ImgGeneralTaskConfirmation As System.Windows.Forms.Button
    Friend WithEvents label262 As System.Windows.Forms.Label
    Friend WithEvents label263 As System.Windows.Forms.Label
    Friend WithEvents label264 As System.Windows.Forms.Label
    Friend WithEvents panel56 As System.Windows.Forms.Panel
    Friend WithEvents label259 As System.Windows.Forms.Label
    Friend WithEvents label260 As System.Windows.Forms.Label
    Friend WithEvents label261 As System.Windows.Forms.Label
    Friend WithEvents panel58 As System.Windows.Forms.Panel
    Friend WithEvents chkTaxationEnableTaxChange As System.Windows.Forms.Button
    Friend WithEvents label265 As System.Windows.Forms.Label
    Friend WithEvents label266 As System.Windows.Forms.Label
    Friend WithEvents label267 As System.Windows.Forms.Label
    Friend WithEvents panel59 As System.Windows.Forms.Panel
    Friend WithEvents chkPrintingDocMobile As System.Windows.Forms.Button
    Friend WithEvents label269 As System.Windows.Forms.Label
    Friend WithEvents label271 As System.Windows.Forms.Label
    Friend WithEvents label272 As System.Windows.Forms.Label
    Friend WithEvents panel60 As System.Windows.Forms.Panel
    Friend WithEvents chkPrintingDocDelSalePrice As System.Windows.Forms.Button
    Friend WithEvents label273 As System.Windows.Forms.Label
    Friend WithEvents label274 As System.Windows.Forms.Label
    Friend WithEvents label275 As System.Windows.Forms.Label
    Friend WithEvents groupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents lblsaleorderidsample As System.Windows.Forms.Label
    Friend WithEvents label277 As System.Windows.Forms.Label
    Friend WithEvents Label278 As System.Windows.Forms.Label
    Friend WithEvents errorSaleOrderSeq As System.Windows.Forms.PictureBox
    Friend WithEvents label279 As System.Windows.Forms.Label
    Friend WithEvents label280 As System.Windows.Forms.Label
    Friend WithEvents errorSaleOrderNoFormat As System.Windows.Forms.PictureBox
    Friend WithEvents chkSaleOrderSeqResetMonthly As System.Windows.Forms.CheckBox
    Friend WithEvents cmbbillingsameserialaction As System.Windows.Forms.ComboBox
    Friend WithEvents Label283 As System.Windows.Forms.Label
    Friend WithEvents chkbillingsale5price As System.Windows.Forms.Button
    Friend WithEvents Label289 As System.Windows.Forms.Label
    Friend WithEvents Label291 As System.Windows.Forms.Label
    Friend WithEvents Panel65 As System.Windows.Forms.Panel
    Friend WithEvents chkprintingdocprintduedate As System.Windows.Forms.Button
    Friend WithEvents chkbillingavailableserials As System.Windows.Forms.Button
    ''' <summary>
    ''' Text holds exactly what was typed, including leading and trailing spaces. For example, "
    ''' 1234" and "1234" compare as different with =, so any comparison depends on whether the value
    ''' is trimmed first.
    ''' </summary>
    Friend WithEvents txtgeneralpasscode As System.Windows.Forms.TextBox
    Friend WithEvents btnPrintingQRCodeSetup As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbPrintingGenItemGroup As System.Windows.Forms.ComboBox
    Friend WithEvents btnRewardProgram As System.Windows.Forms.LinkLabel
    Friend WithEvents chkPrintingGenPrintToKeno As System.Windows.Forms.Button
    Friend WithEvents chkPrintingGenPrintTakeawayKot As System.Windows.Forms.Button
    Friend WithEvents ImgGeneralWarranty As System.Windows.Forms.Button
    Friend WithEvents ImgGeneralMultiUnit As System.Windows.Forms.Button
    Friend WithEvents chkTaxationEnableEInvoice As System.Windows.Forms.Button
    Friend WithEvents chkTaxationEnableEWaybill As System.Windows.Forms.Button
    Friend WithEvents chkTaxationEnableTcs As System.Windows.Forms.Button
    Friend WithEvents LinkManageTCS As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkResetGSPDataEWay As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Cloud backup options sit in their own GroupBox. backupSyncIntervalCombo raises
    ''' SelectedIndexChanged on programmatic changes just like the other ComboBoxes.
    ''' </summary>
    Friend WithEvents GroupCloud As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' With ThreeState False, a user click only moves between Checked and Unchecked. Code can still
    ''' set CheckState.Indeterminate, and Checked then reads True.
    ''' </summary>
    Friend WithEvents chkBackupEnableCloud As System.Windows.Forms.CheckBox
#End If
    ''' <summary>
    ''' This declaration sits outside the #If False blocks, so backupSyncIntervalCombo is compiled
    ''' into the class. A Handles clause that names a field from inside those blocks does not
    ''' compile. SelectedIndex is -1 when no interval is chosen, and SelectedItem is an Object that
    ''' has to be converted before it is used as a number.
    ''' </summary>
    Friend WithEvents backupSyncIntervalCombo As System.Windows.Forms.ComboBox
#If False Then
    Friend WithEvents backupSyncHintLabel As System.Windows.Forms.Label
    Friend WithEvents backupSyncUnitLabel As System.Windows.Forms.Label
    Friend WithEvents lblsmsbalance As System.Windows.Forms.Label
    Friend WithEvents btnSmsBuy As System.Windows.Forms.Button
    Friend WithEvents cmbCreditPurchase As System.Windows.Forms.ComboBox
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents Panel77 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The SMS options are true CheckBoxes, unlike the chk-named Buttons elsewhere in the form, so
    ''' their on or off state is read directly from Checked.
    ''' </summary>
    Friend WithEvents chkSmsSendInvoiceDue As System.Windows.Forms.CheckBox
    Friend WithEvents chkSmsSendInvoice As System.Windows.Forms.CheckBox
    Friend WithEvents label127 As System.Windows.Forms.Label
    Friend WithEvents label128 As System.Windows.Forms.Label
    Friend WithEvents linkSmsEventSendInvoice As System.Windows.Forms.LinkLabel
    Friend WithEvents linkSmsEventSendInvoiceDue As System.Windows.Forms.LinkLabel
    Friend WithEvents linkSmsEventSendCustomerBalance As System.Windows.Forms.LinkLabel
    Friend WithEvents customerBalanceLabel As System.Windows.Forms.Label
    Friend WithEvents chkSmsSendCustomerBalance As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' BackgroundWorkerSMS runs DoWork on a thread-pool thread, so code in DoWork must not read or
    ''' set any control on this form. ProgressChanged and RunWorkerCompleted come back on the UI
    ''' thread when RunWorkerAsync is called from that thread. Calling RunWorkerAsync again while
    ''' IsBusy is True throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents BackgroundWorkerSMS As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' A PictureBox repaints only when the UI thread is free. An animated image shown here stops
    ''' moving while that thread is blocked, which happens for work done on the UI thread itself but
    ''' not for work done inside a BackgroundWorker's DoWork.
    ''' </summary>
    Friend WithEvents imageLoadingSms As System.Windows.Forms.PictureBox
#End If
    ''' <summary>
    ''' smsTimer is a Windows Forms timer, so Tick runs on the UI thread and can touch the controls
    ''' directly. A slow Tick handler freezes the whole window, and no Tick is raised while the UI
    ''' thread is busy elsewhere.
    ''' </summary>
    Friend WithEvents smsTimer As System.Windows.Forms.Timer
#If False Then
    Friend WithEvents linkSmsPreferences As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkRefreshSMSCredit As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' The SMS section is split into several panels (PanelSMSSale, PanelSMSEvents, panelSmsMisc,
    ''' panelSmsStaff, panelSmsCustomer), each holding CheckBoxes with their Labels.
    ''' </summary>
    Friend WithEvents PanelSMSSale As System.Windows.Forms.Panel
    Friend WithEvents linkSmsMisc As System.Windows.Forms.Label
    Friend WithEvents linkSmsCrm As System.Windows.Forms.Label
    Friend WithEvents linkSmsStaff As System.Windows.Forms.Label
    Friend WithEvents linkSmsSale As System.Windows.Forms.Label
    Friend WithEvents PanelSMSEvents As System.Windows.Forms.Panel
    Friend WithEvents chkSmsSendProforma As System.Windows.Forms.CheckBox
    Friend WithEvents label126 As System.Windows.Forms.Label
    Friend WithEvents panelSmsMisc As System.Windows.Forms.Panel
    Friend WithEvents chkSmsSendSaleOrder As System.Windows.Forms.CheckBox
    Friend WithEvents label118 As System.Windows.Forms.Label
    Friend WithEvents chksmssenddelivery As System.Windows.Forms.CheckBox
    Friend WithEvents deliveryLabel As System.Windows.Forms.Label
    Friend WithEvents chkSmsSendQuotation As System.Windows.Forms.CheckBox
    Friend WithEvents label335 As System.Windows.Forms.Label
    Friend WithEvents chkSmsSendPayRec As System.Windows.Forms.CheckBox
    Friend WithEvents label336 As System.Windows.Forms.Label
    Friend WithEvents chkSmsSendPointEarned As System.Windows.Forms.CheckBox
    Friend WithEvents label337 As System.Windows.Forms.Label
    Friend WithEvents panelSmsStaff As System.Windows.Forms.Panel
    Friend WithEvents chkSmsSendStaffOnboard As System.Windows.Forms.CheckBox
    Friend WithEvents label339 As System.Windows.Forms.Label
    Friend WithEvents chkSmsSendStaffSal As System.Windows.Forms.CheckBox
    Friend WithEvents label340 As System.Windows.Forms.Label
    Friend WithEvents chkSmsSendAnniv As System.Windows.Forms.CheckBox
    Friend WithEvents Label341 As System.Windows.Forms.Label
    Friend WithEvents chksmssendstaffbirthday As System.Windows.Forms.CheckBox
    Friend WithEvents label338 As System.Windows.Forms.Label
    Friend WithEvents panelSmsCustomer As System.Windows.Forms.Panel
    Friend WithEvents chkSmsSendCustomerAnniv As System.Windows.Forms.CheckBox
    Friend WithEvents customerAnnivLabel As System.Windows.Forms.Label
    Friend WithEvents chkSmsSendCustomerBirthday As System.Windows.Forms.CheckBox
    Friend WithEvents customerBirthdayLabel As System.Windows.Forms.Label
#End If

    ''' <summary>
    ''' Working state of the window. Until they are assigned, Booleans are False, Strings are
    ''' Nothing, and the Decimal and Integer fields are zero. A String still at Nothing compares
    ''' equal to "" with the VB = operator but throws NullReferenceException on a member call such
    ''' as .Trim() or .Length.
    ''' </summary>
    Private _textValue1 As String
    ''' <summary>
    ''' These fields are Private, so only code inside PrintSettingsForm, in any of its partial
    ''' parts, can read or change them. They keep their values for the life of the form instance, so
    ''' a form that is shown again starts with whatever was left in them.
    ''' </summary>
    Private _isOption3 As Boolean
    Private _isOption6 As Boolean
    Private _isOption7 As Boolean
    ''' <summary>
    ''' Assigning a String that is Nothing to a TextBox's Text leaves the box empty, because the
    ''' setter stores Nothing as "". Reading Text back then gives "" rather than Nothing.
    ''' </summary>
    Private _textValue4 As String
    Private _isOption23 As Boolean
    Private _isOption24 As Boolean
End Class
