Partial Public Class OnlineStoreForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field is declared WithEvents, so any Handles clause naming it follows the field.
    ''' Assigning a new control to a field moves those handlers to the new instance and unhooks the
    ''' old one.
    ''' </summary>
    Friend WithEvents LinkStoreItemCollection As System.Windows.Forms.Label
    Friend WithEvents LinkStoreItemList As System.Windows.Forms.Label
    Friend WithEvents ItemsListPanel As System.Windows.Forms.Panel
    Friend WithEvents ParentLookUp As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ItemLoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents NoItemRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents ItemFilterComboBox2 As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ItemsPanel2 As System.Windows.Forms.Panel
    Friend WithEvents ItemCategoriesPanel As System.Windows.Forms.Panel
    Friend WithEvents TreeHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryTreeList As DevExpress.XtraTreeList.TreeList
    Friend WithEvents LinkStoreItemCategoryLabel As System.Windows.Forms.Label
    Friend WithEvents NoRecordsImage As System.Windows.Forms.PictureBox
    Friend WithEvents AddCategoryLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CategoryContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CategoryMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoryMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollectionItemsPanel As System.Windows.Forms.Panel
    Friend WithEvents AddCollectionLink As System.Windows.Forms.LinkLabel
    Friend WithEvents CollectionsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CollectionsLoadingImage As System.Windows.Forms.PictureBox
    Friend WithEvents CollectionsNoRecordsImage As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not touch the controls on this form. Update
    ''' them from ProgressChanged or RunWorkerCompleted instead; when the worker is started from the
    ''' UI thread, those events are raised on the UI thread.
    ''' </summary>
    Friend WithEvents BackgroundLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents GridTextColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridTextColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridTextColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemCountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridTextColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CollectionContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CollectionMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollectionMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoLabel47 As System.Windows.Forms.Label
    Friend WithEvents InfoLabel45 As System.Windows.Forms.Label
    Friend WithEvents LiveDeliveryLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LiveLocationLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LiveLogoLink As System.Windows.Forms.LinkLabel
    Friend WithEvents LiveMiscLink As System.Windows.Forms.LinkLabel
    Friend WithEvents SetImageMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetImageMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsPanel4 As System.Windows.Forms.Panel
    Friend WithEvents DetailsLabel9 As System.Windows.Forms.Label
    Friend WithEvents ActivateRazorpayLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DetailsPanel12 As System.Windows.Forms.Panel
    Friend WithEvents DetailsLabel37 As System.Windows.Forms.Label
    Friend WithEvents DomainNameLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ShippingTabPage As System.Windows.Forms.TabPage
    Friend WithEvents UpgradeShippingLabel As System.Windows.Forms.Label
    Friend WithEvents ShippingPolicyEditor As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents ItemSyncQtyLink As System.Windows.Forms.LinkLabel
    Friend WithEvents ItemSetQtyLink As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' A checkbox cell keeps its new value in the editing control until the edit is committed. A
    ''' handler that reads the cell in CellContentClick sees the previous state unless CommitEdit is
    ''' called first.
    ''' </summary>
    Friend WithEvents SelectAllColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GridTextColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridTextColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImageCountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridTextColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GridTextColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EnabledColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
