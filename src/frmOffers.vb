' Declares the controls and working state of a Windows Forms window for setting up sales offers.
' The controls include week-by-weekday check boxes, tab controls and tab pages, entry text boxes
' and combo boxes, radio buttons, date pickers, and data grids that pair text columns with a
' button column. Every control is a Friend WithEvents field, so code anywhere in the assembly can
' reach it and any partial declaration of the class can attach handlers with Handles clauses. The
' private fields after the controls hold the form's own state: an edit flag, several sqlControl
' objects created with each form instance, counters, and TabPage references that start as Nothing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmOffers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These 26 check boxes are named by week number (one to five) and weekday. Each CheckBox keeps
    ''' its own checked state with no grouping, so any mix can be ticked at once, unlike the radio
    ''' buttons further down.
    ''' </summary>
    Friend WithEvents chkWeek5Monday As CheckBox
    Friend WithEvents chkWeek1Tuesday As CheckBox
    Friend WithEvents chkWeek2Tuesday As CheckBox
    Friend WithEvents chkWeek3Tuesday As CheckBox
    Friend WithEvents chkWeek4Tuesday As CheckBox
    Friend WithEvents chkWeek5Tuesday As CheckBox
    Friend WithEvents chkWeek1Wednesday As CheckBox
    Friend WithEvents chkWeek2Wednesday As CheckBox
    Friend WithEvents chkWeek3Wednesday As CheckBox
    Friend WithEvents chkWeek4Wednesday As CheckBox
    Friend WithEvents chkWeek5Wednesday As CheckBox
    Friend WithEvents chkWeek1Thursday As CheckBox
    Friend WithEvents chkWeek2Thursday As CheckBox
    Friend WithEvents chkWeek3Thursday As CheckBox
    Friend WithEvents chkWeek4Thursday As CheckBox
    Friend WithEvents chkWeek5Thursday As CheckBox
    Friend WithEvents chkWeek1Friday As CheckBox
    Friend WithEvents chkWeek2Friday As CheckBox
    Friend WithEvents chkWeek3Friday As CheckBox
    Friend WithEvents chkWeek4Friday As CheckBox
    Friend WithEvents chkWeek5Friday As CheckBox
    Friend WithEvents chkWeek1Saturday As CheckBox
    Friend WithEvents chkWeek2Saturday As CheckBox
    Friend WithEvents chkWeek3Saturday As CheckBox
    Friend WithEvents chkWeek4Saturday As CheckBox
    Friend WithEvents chkWeek5Saturday As CheckBox
    Friend WithEvents TextBoxDCS2 As DCSCustomControls.TextBoxDCS
    Friend WithEvents ChkDefaultOffer As CheckBox
    ''' <summary>
    ''' A TabControl shows only the selected TabPage, but the controls on hidden pages still exist
    ''' and keep their values, so code can read a field whose page is not showing.
    ''' </summary>
    Friend WithEvents TabOffer As TabControl
    Friend WithEvents CumilativeSchemes As TabPage
    Friend WithEvents TableLayoutPanelDCS2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tabItemSales As TabControl
    Friend WithEvents SalesValue As TabPage
    Friend WithEvents TableLayoutPanelDCS6 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS10 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS11 As DCSCustomControls.LabelDCS
    Friend WithEvents txtsalesvalue As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtpoints As DCSCustomControls.TextBoxDCS
    Friend WithEvents TextBoxDCS1 As DCSCustomControls.TextBoxDCS
    Friend WithEvents ItemCateWise As TabPage
    Friend WithEvents tblItemCategory As TabControl
    Friend WithEvents ItemWise As TabPage
    Friend WithEvents TableLayoutPanelDCS7 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnAddCum As Button
    Friend WithEvents LabelDCS47 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS46 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS45 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS44 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS39 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' Each DataGridViewTextBoxColumn is declared as a field, so code can refer to a column by its
    ''' field instead of a name string or an index that would shift if columns were reordered.
    ''' </summary>
    Friend WithEvents DGVItemWiseLaw As DataGridView
    Friend WithEvents ItemName As DataGridViewTextBoxColumn
    Friend WithEvents Prate As DataGridViewTextBoxColumn
    Friend WithEvents MRP As DataGridViewTextBoxColumn
    Friend WithEvents OnSalesValue As DataGridViewTextBoxColumn
    Friend WithEvents OnQty As DataGridViewTextBoxColumn
    Friend WithEvents Points As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicking a cell in a DataGridViewButtonColumn raises the grid's CellContentClick event, not
    ''' a Click event on the column, so row deletion has to be handled at the grid level.
    ''' </summary>
    Friend WithEvents DeleteRow As DataGridViewButtonColumn
    Friend WithEvents LabelDCS36 As DCSCustomControls.LabelDCS
    Friend WithEvents txtItem As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents TxtMrp As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtsales As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtsaleQty As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtPointSales As DCSCustomControls.TextBoxDCS
    Friend WithEvents CategoryWise As TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnAddCate As Button
    Friend WithEvents txtPointsCate As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSaleQtyCate As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtSalesValueCate As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' This grid has the same layout as the one above: text columns followed by a button column,
    ''' whose clicks also arrive through the grid's CellContentClick.
    ''' </summary>
    Friend WithEvents DGVCategoryWiseLaw As DataGridView
    Friend WithEvents CateName As DataGridViewTextBoxColumn
    Friend WithEvents CateSaleValue As DataGridViewTextBoxColumn
    Friend WithEvents CateQty As DataGridViewTextBoxColumn
    Friend WithEvents CatePoint As DataGridViewTextBoxColumn
    Friend WithEvents DeleteCate As DataGridViewButtonColumn
    Friend WithEvents LabelDCS48 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS49 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS50 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS51 As DCSCustomControls.LabelDCS
    Friend WithEvents cboCategory As DCSCustomControls.ComboBoxDCS
    Friend WithEvents TableLayoutPanelDCS9 As DCSCustomControls.TableLayoutPanelDCS
    ''' <summary>
    ''' RadioButtons with AutoCheck on clear one another only when they share a parent container, so
    ''' moving one of these three into another panel would let two be checked together.
    ''' </summary>
    Friend WithEvents RbtnCategory As RadioButton
    Friend WithEvents RbtnItemCate As RadioButton
    Friend WithEvents RbtnSalesValue As RadioButton
    Friend WithEvents TableLayoutPanelDCS10 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS12 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS13 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS14 As DCSCustomControls.LabelDCS
    Friend WithEvents txttargetpoint As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtDiscount As DCSCustomControls.TextBoxDCS
    Friend WithEvents cboreachingTarget As DCSCustomControls.ComboBoxDCS
    Friend WithEvents SingleBill As TabPage
    Friend WithEvents tlpSearch As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents txtWhenBillAmtGreaterThan As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' txtofferitem and txtSellingitem are plain TextBox controls, not the TextBoxDCS type used for
    ''' most entry fields, so they lack any behavior that custom type adds.
    ''' </summary>
    Friend WithEvents txtofferitem As TextBox
    Friend WithEvents txtSellingitem As TextBox
    Friend WithEvents TableLayoutPanelDCS5 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS5 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents txtNofreeQty As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    Friend WithEvents txtratediscount As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
    Friend WithEvents txtrate As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnaddtoGrid As Button
    Friend WithEvents LabelDCS18 As DCSCustomControls.LabelDCS
    Friend WithEvents txtMaxRationing As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtnoqtyoffer As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' This grid mixes display columns with columns ending in Id or StockId, so one row can carry
    ''' both the names shown and the keys that go with them. Code that reads the grid by column
    ''' field stays correct if the columns are reordered.
    ''' </summary>
    Friend WithEvents dvgData As DataGridView
    Friend WithEvents SellingItem As DataGridViewTextBoxColumn
    Friend WithEvents OfferedItem As DataGridViewTextBoxColumn
    Friend WithEvents NoofQtyBuy As DataGridViewTextBoxColumn
    Friend WithEvents Rationing As DataGridViewTextBoxColumn
    Friend WithEvents TypeOfOffer As DataGridViewTextBoxColumn
    Friend WithEvents NoofFree As DataGridViewTextBoxColumn
    Friend WithEvents RateDiscountPer As DataGridViewTextBoxColumn
    Friend WithEvents RateAmount As DataGridViewTextBoxColumn
    Friend WithEvents BillAmt As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Delete is the only button column in this grid; its clicks also arrive through
    ''' CellContentClick, and the row index in the event arguments identifies the row to remove.
    ''' </summary>
    Friend WithEvents Delete As DataGridViewButtonColumn
    Friend WithEvents SellingItemId As DataGridViewTextBoxColumn
    Friend WithEvents OfferItemId As DataGridViewTextBoxColumn
    Friend WithEvents SellingItemStockId As DataGridViewTextBoxColumn
    Friend WithEvents OfferStockID As DataGridViewTextBoxColumn
    Friend WithEvents cboTypeofoffer As DCSCustomControls.ComboBoxDCS
    Friend WithEvents lblitemoffer As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS15 As DCSCustomControls.LabelDCS
    Friend WithEvents lblDcsitemOffered As DCSCustomControls.LabelDCS
    Friend WithEvents Batch As DCSCustomControls.LabelDCS
    Friend WithEvents GiftVoucher As TabPage
    Friend WithEvents TableLayoutPanelDCS8 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS38 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' Gift voucher rows follow the same pattern: text columns for the amounts and percentages,
    ''' then a button column for removing a row.
    ''' </summary>
    Friend WithEvents DGVGiftVoucher As DataGridView
    Friend WithEvents CategoryName As DataGridViewTextBoxColumn
    Friend WithEvents EligibilityBuyAmount As DataGridViewTextBoxColumn
    Friend WithEvents GiftVoucherDiscountAmount As DataGridViewTextBoxColumn
    Friend WithEvents GiftVoucherDiscountPer As DataGridViewTextBoxColumn
    Friend WithEvents OfferGroup As DataGridViewTextBoxColumn
    Friend WithEvents DeleteGift As DataGridViewButtonColumn
    Friend WithEvents txtGiftVoucherName As DCSCustomControls.TextBoxDCS
    Friend WithEvents chkGiftCategoryWise As CheckBox
    Friend WithEvents LabelDCS41 As DCSCustomControls.LabelDCS
    Friend WithEvents TxtGiftWhenBillAmtGreater As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS21 As DCSCustomControls.LabelDCS
    Friend WithEvents txtGiftVchAmt As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS40 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS11 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS59 As DCSCustomControls.LabelDCS
    Friend WithEvents txtGiftVoucherDiscountPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS54 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS55 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS56 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS53 As DCSCustomControls.LabelDCS
    Friend WithEvents cboGiftCate As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtGiftEligibilityBuyAmt As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtGiftVoucherDiscountAmt As DCSCustomControls.TextBoxDCS
    Friend WithEvents btnGift As Button
    Friend WithEvents cboOfferGroup As DCSCustomControls.ComboBoxDCS
    Friend WithEvents txtEligibilityBillAmount As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtGiftDescription As DCSCustomControls.TextBoxDCS
    ''' <summary>
    ''' The start and end date pickers are separate controls, and nothing in these declarations ties
    ''' one to the other, so any ordering between the two dates must be checked in code.
    ''' </summary>
    Friend WithEvents dtpValidityEndDate As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents LabelDCS43 As DCSCustomControls.LabelDCS
    Friend WithEvents dtpValidityStartDate As DCSCustomControls.DateTimePickerDCS
    Friend WithEvents LabelDCS42 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS57 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS60 As DCSCustomControls.LabelDCS
    Friend WithEvents txtOfferStartDaysFromInvdate As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtOfferEndDaysFromInvdate As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS61 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS52 As DCSCustomControls.LabelDCS
    Friend WithEvents txtVchNoPrefix As DCSCustomControls.TextBoxDCS
    Friend WithEvents txtGiftVchPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS58 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS62 As DCSCustomControls.LabelDCS
    Friend WithEvents txtDiscountPer As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS63 As DCSCustomControls.LabelDCS
    ''' <summary>
    ''' txtMaxRedeemablePoints is a plain TextBox, like the two item text boxes, so its Text needs
    ''' converting before it can be used as a number.
    ''' </summary>
    Friend WithEvents txtMaxRedeemablePoints As TextBox
    Friend WithEvents LabelDCS64 As DCSCustomControls.LabelDCS
    Friend WithEvents TableLayoutPanelDCS3 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnTimeBoundary As Button
    Friend WithEvents LabelDCS20 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS19 As DCSCustomControls.LabelDCS
    Friend WithEvents btnDayBoundary As Button
    Friend WithEvents chkCategory As DCSCustomControls.CheckedListBoxDCS
    Friend WithEvents txtPointsValue As DCSCustomControls.TextBoxDCS
    Friend WithEvents LabelDCS65 As DCSCustomControls.LabelDCS

    ''' <summary>
    ''' A Boolean field starts as False, so each form instance begins outside edit mode until code
    ''' sets this flag.
    ''' </summary>
    Private MblnEditMode As Boolean

    ''' <summary>
    ''' Class-level Dim fields are Private. These New initializers run when each form instance is
    ''' constructed, so every frmOffers gets its own sqlControl objects and none are shared between
    ''' open windows.
    ''' </summary>
    Dim cn As New sqlControl
    Dim rs As New sqlControl
    Dim rs1 As New sqlControl
    Dim rs2 As New sqlControl
    Dim rs3 As New sqlControl
    ''' <summary>
    ''' Starts at 0 until assigned, which is also a valid grid row index, so a zero here cannot be
    ''' told apart from a real first-row position.
    ''' </summary>
    Private CurRowPos As Int32
    ''' <summary>
    ''' Like the fields above, bsdata, bs and bsB are created per form instance when the form is
    ''' constructed.
    ''' </summary>
    Dim bsdata As New sqlControl

    Dim bs As New sqlControl
    Dim bsB As New sqlControl
    ''' <summary>
    ''' Starts as False with each new form instance.
    ''' </summary>
    Private BlnrefreshItemSearchWindow As Boolean
    ''' <summary>
    ''' Declared without New, so it holds its type's default value, either Nothing or a zeroed
    ''' structure, until code assigns it.
    ''' </summary>
    Dim mytrans As mdlVouchertype.transSettings
    ''' <summary>
    ''' Declaring a TabPage field creates no page; these three references stay Nothing until
    ''' assigned, so using them before then raises a NullReferenceException.
    ''' </summary>
    Private mTabpage1 As TabPage
    Private mTabpage2 As TabPage
    Private mTabpage3 As TabPage
    ''' <summary>
    ''' Starts at 0 for each form instance.
    ''' </summary>
    Private IntSerach As Integer
    ''' <summary>
    ''' These four TabPage references also start as Nothing, and assigning one does not by itself
    ''' add or remove a page in any TabControl.
    ''' </summary>
    Private mTabP1 As TabPage
    Private mTabP2 As TabPage
    Private mTabItem As TabPage
    Private mTabCategory As TabPage
End Class
