' Switches the reporting window to one report category and rebuilds its controls for that
' category. LoadReports first stores the category and parent id in the form fields
' mstrDataTableName and mstrParentID and puts the category in the title. It then puts the shared
' controls back to their default state. Next it fills the cost-centre list, but only on the first
' call. A Select Case then applies the category's own settings: it highlights that category's
' button, fills LstVchType from tblVchType by parent id, fills the report tree, and sets the
' caption and start date. The resets must run before the Select Case, because each case only
' changes what differs from the defaults.
Imports DCSCustomControls

Partial Public Class frmMyreports
	Inherits System.Windows.Forms.Form

	Public Function LoadReports(ReportType As String, ParentID As Integer)
		Try

			' The category name is the default data-table name. Several cases below replace it
			' (SalesReturn becomes "Sales", DeliveryNote becomes "StockJournal"). The title is
			' built before that, so it keeps the original category. For example, ReportType
			' "SalesReturn" gives the title "Reporting Console[SalesReturn]", while
			' mstrDataTableName ends up as "Sales".
			mstrDataTableName = ReportType
			mstrParentID = ParentID
			Me.Text = "Reporting Console" + "[" + mstrDataTableName + "]"

			' The execution date range is hidden by default. Of all the cases below, only Purchase
			' shows it again. Resetting it on every call means it does not stay visible after
			' switching away from Purchase.
			lblExecutionFrom.Visible = False
			lblExecutionTo.Visible = False
			dtpExecutionFrom.Visible = False
			dtpExecutionTo.Visible = False


			' Every category button goes back to the dark colour here. Each case then gives only
			' its own button the hover colour. Without this reset, the button highlighted by an
			' earlier call would stay highlighted.
			btnStock.BackColor = My.Settings.MyBgColorDark
			btnSales.BackColor = My.Settings.MyBgColorDark
			btnSalesRet.BackColor = My.Settings.MyBgColorDark
			btnPurchase.BackColor = My.Settings.MyBgColorDark
			btnPurchasereturn.BackColor = My.Settings.MyBgColorDark
			btnPurchaseOrder.BackColor = My.Settings.MyBgColorDark
			btnSaleOrder.BackColor = My.Settings.MyBgColorDark
			btnAnalysis.BackColor = My.Settings.MyBgColorDark
			btnAccounts.BackColor = My.Settings.MyBgColorDark
			btnDeliveryNote.BackColor = My.Settings.MyBgColorDark
			btnreceiptNote.BackColor = My.Settings.MyBgColorDark
			btnRepacking.BackColor = My.Settings.MyBgColorDark
			btnPhysicalStock.BackColor = My.Settings.MyBgColorDark
			btnTransfer.BackColor = My.Settings.MyBgColorDark


			' The "Loaded" tag marks the cost-centre list as filled, so it is filled once per form
			' instance. Later calls skip this block.
			If LstCostCentre.Tag <> "Loaded" Then
				' With cost centres turned on, the list comes from tblCostCentre, sorted by name.
				' With them off, it holds one entry, "Main", with value 0.
				If DCSApp.BlnCostCentre = True Then
					loadcontrol(LstCostCentre, "Select CCID,CCName from tblCostCentre order by CCName", False, False, True, False)
					LstCostCentre.Tag = "Loaded"
				Else
					LstCostCentre.Items.Clear()
					LstCostCentre.AddItem("Main", 0, "")
					LstCostCentre.Tag = "Loaded"
				End If
			End If
			' These defaults are set again on every call because the Stock case collapses this
			' column to 0 and hides the date panel. Without the reset, the next category would
			' open with both still hidden.
			tlpmain.ColumnStyles(1).Width = 340
			tlpdate.Visible = True
			' A ReportType that matches no case skips all of the category-specific work. The tree
			' and voucher list keep their earlier contents, and no button is highlighted.
			Select Case ReportType
				Case "Stock"
					tlpmain.ColumnStyles(1).Width = 0
					lblcaption.Text = "Stock Reports"
					tlpdate.Visible = False
					btnStock.BackColor = My.Settings.MyButtonHOverColor
					trvReports.Nodes.Clear()
					' In TreeNodeCollection.Add the first argument is the node key and the second
					' is the text shown. Many Stock nodes share the key "Stock Value Report", so a
					' lookup by key finds only the first of them; the shown text is what tells
					' them apart. The first two nodes use the Add overload without image indexes;
					' the rest pass image 0 and selected image 1.
					trvReports.Nodes.Add("Stock Value Report", "Current Stock Value Report")
					trvReports.Nodes.Add("Stock Value Report", "Stock Value Report Without Unit")
					trvReports.Nodes.Add("Stock Value Report", "Stock Value Based on Srate", 0, 1)
					trvReports.Nodes.Add("Stock Consolidated Report", "Stock Consolidated Report", 0, 1)
					trvReports.Nodes.Add("Item List Report", "Item List Report", 0, 1)
					trvReports.Nodes.Add("Stock Qty Report", "Stock Qty Report", 0, 1)
					trvReports.Nodes.Add("Stock Value Report", "Stock Value Report With Unit", 0, 1)
					trvReports.Nodes.Add("Stock Value Report", "Opening Stock Report", 0, 1)
					trvReports.Nodes.Add("Stock Value Report", "Stock Value Report Category Wise", 0, 1)
					trvReports.Nodes.Add("Stock Value Report", "Stock Value Report Manufacturer Wise", 0, 1)
					trvReports.Nodes.Add("Stock Value Report", "Stock Value Report Item Wise", 0, 1)
					trvReports.Nodes.Add("Stock Value Report", "Negative Stock", 0, 1)
					trvReports.Nodes.Add("Stock Value Report", "Zero Qty Stock", 0, 1)
					trvReports.Nodes.Add("Stock Value Report", "ROL Stock", 0, 1)
					' The Expiry Report node is added only when expiry tracking is turned on.
					If DCSApp.BlnExpiry = True Then trvReports.Nodes.Add("Stock Value Report", "Expiry Report", 0, 1)
					' Selecting the first node makes sure a report is already chosen when the
					' category opens.
					trvReports.SelectedNode = trvReports.Nodes(0)
					' The from-date is set to the financial-year start even though the date panel
					' is hidden for Stock.
					dtpFromDate.Value = DCSApp.FyStartDate

				Case "Sales"
					lblcaption.Text = "Sales Reports"
					btnSales.BackColor = My.Settings.MyButtonHOverColor
					' The query joins tblVchType to itself to get each type's parent. A type whose
					' name equals its parent's name is shown as is. Any other type gets "  >  " in
					' front of its name, so it appears indented under the parent. Only types with
					' ParentID 1 are listed. Each voucher case below uses this same query with a
					' different parent id.
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=1 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					trvReports.Nodes.Clear()
					trvReports.Nodes.Add("Sales Day Book", "Sales Day Book", 0, 1)
					trvReports.Nodes.Add("Sales Day Book", "Sales Detail", 0, 1)
					trvReports.Nodes.Add("Sales Day Book ", "Sales Summary", 0, 1)
					trvReports.Nodes.Add("Sales Day Book ", "Sales And Return", 0, 1)
					trvReports.Nodes.Add("Sales Day Book", "Sales Item Wise", 0, 1)
					trvReports.Nodes.Add("Sales Day Book", "Sales Category Wise", 0, 1)
					trvReports.Nodes.Add("Sales Day Book", "Sales Manufacturer Wise", 0, 1)
					' The HSN-code tax split is offered when the tax mode is 1 or 2. The BillType
					' report below is offered only when it is 2.
					If DCSApp.IntTaxmodeNONEVATGST = 2 Or DCSApp.IntTaxmodeNONEVATGST = 1 Then
						trvReports.Nodes.Add("Sales Day Book", "HSNCODE Wise TaxSplit", 0, 1)
					End If
					trvReports.Nodes.Add("Sales Day Book", "Sales MOP Wise", 0, 1)
					If DCSApp.IntTaxmodeNONEVATGST = 2 Then
						trvReports.Nodes.Add("Sales Day Book", "Sales BillType Wise", 0, 1)
					End If
					' The Agent report is shown only when agents are enabled, and the CostCentre
					' report only when cost centres are enabled.
					If DCSApp.blnAgent Then trvReports.Nodes.Add("Sales Day Book", "Sales Agent Wise", 0, 1)
					trvReports.Nodes.Add("Sales Day Book", "Sales SalesStaff Wise", 0, 1)
					trvReports.Nodes.Add("Sales Day Book", "Sales User Wise", 0, 1)
					If DCSApp.BlnCostCentre Then trvReports.Nodes.Add("Sales Day Book", "Sales CostCentre Wise", 0, 1)
					If DCSApp.IntTaxmodeNONEVATGST = 2 Or DCSApp.IntTaxmodeNONEVATGST = 1 Then
						trvReports.Nodes.Add("Sales Day Book", "Sales State Wise", 0, 1)
					End If
					trvReports.Nodes.Add("Sales Day Book", "Sales Customer Wise", 0, 1)

					trvReports.Nodes.Add("Sales Day Book", "Sales Cash Desk", 0, 1)
					trvReports.Nodes.Add("Sales Day Book", "Sales On Hold", 0, 1)
					' The three points reports appear only when customer offers are turned on.
					' Points Ledger is the only Sales node with its own key.
					If DCSApp.blnCustomerOffers = True Then
						trvReports.Nodes.Add("Points Ledger", "Points Ledger", 0, 1)
						trvReports.Nodes.Add("Sales Day Book", "Customer Wise total Point Details", 0, 1)
						trvReports.Nodes.Add("Sales Day Book", "Details of Customer Point", 0, 1)
					End If
					trvReports.SelectedNode = trvReports.Nodes(0)

				' Purchase uses voucher types with ParentID 2. It is the one case that makes the
				' execution date range visible again.
				Case "Purchase"
					lblcaption.Text = "Purchase Reports"
					btnPurchase.BackColor = My.Settings.MyButtonHOverColor
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=2 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					trvReports.Nodes.Clear()
					trvReports.Nodes.Add("Purchase Day Book", "Purchase Day Book", 0, 1)
					trvReports.Nodes.Add("Purchase DayBook ", "Purchase Detail", 0, 1)
					trvReports.Nodes.Add("Purchase DayBook", "Purchase Summary", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase Item Wise", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase Category Wise", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase Manufacturer Wise", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "HSNCODE Wise TaxSplit", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase MOP Wise", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase BillType Wise", 0, 1)
					If DCSApp.blnAgent Then trvReports.Nodes.Add("Purchase Day Book", "Purchase Agent Wise", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase SalesStaff Wise", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase User Wise", 0, 1)
					If DCSApp.BlnCostCentre Then trvReports.Nodes.Add("Purchase Day Book", "Purchase CostCentre Wise", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase State Wise", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase Supplier Wise", 0, 1)
					trvReports.Nodes.Add("Purchase Day Book", "Purchase On Hold", 0, 1)
					trvReports.SelectedNode = trvReports.Nodes(0)
					lblExecutionFrom.Visible = True
					lblExecutionTo.Visible = True
					dtpExecutionFrom.Visible = True
					dtpExecutionTo.Visible = True

				' This case does not fill the tree itself; the "Sales Return" nodes come from
				' AddReportNodes. The data-table name becomes "Sales", while LstVchType lists the
				' return types, which have ParentID 3.
				Case "SalesReturn"
					btnSalesRet.BackColor = My.Settings.MyButtonHOverColor
					mstrDataTableName = "Sales"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=3 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					AddReportNodes("Sales Return")

				' This case works like SalesReturn, but with ParentID 4 and the data-table name
				' "Purchase".
				Case "PurchaseReturn"
					btnPurchasereturn.BackColor = My.Settings.MyButtonHOverColor
					mstrDataTableName = "Purchase"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=4 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					AddReportNodes("Purchase Return")

				' The Delivery Note nodes are added only when the order/delivery-note feature is
				' on. This case never clears the tree itself.
				Case "DeliveryNote"
					btnDeliveryNote.BackColor = My.Settings.MyButtonHOverColor
					mstrDataTableName = "StockJournal"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=5 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					If SoftwareFEatures.OrderDeliveryNoteproces Then AddReportNodes("Delivery Note")

				' Physical stock shares the "StockJournal" data-table name with the delivery and
				' receipt notes, but lists voucher types with ParentID 41.
				Case "PhysicalStock"
					btnPhysicalStock.BackColor = My.Settings.MyButtonHOverColor
					mstrDataTableName = "StockJournal"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=41 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					AddReportNodes("Physical Stock")

				' The receipt note uses the same ParentID 5 query as the delivery note, so both
				' list the same voucher types.
				Case "ReceiptNote"
					btnreceiptNote.BackColor = My.Settings.MyButtonHOverColor
					mstrDataTableName = "StockJournal"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=5 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					If SoftwareFEatures.OrderDeliveryNoteproces Then AddReportNodes("Receipt Note")

				' Sales and purchase orders set their own data-table names and list ParentID 14
				' and 15. Their nodes are also tied to the order/delivery-note feature.
				Case "SalesOrder"
					btnSaleOrder.BackColor = My.Settings.MyButtonHOverColor
					mstrDataTableName = "SalesOrder"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=14 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					If SoftwareFEatures.OrderDeliveryNoteproces Then AddReportNodes("Sales Order")

				Case "PurchaseOrder"
					btnPurchaseOrder.BackColor = My.Settings.MyButtonHOverColor
					mstrDataTableName = "PurchaseOrder"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=15 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					If SoftwareFEatures.OrderDeliveryNoteproces Then AddReportNodes("Purchase Order")

				' The button is highlighted before the feature check. If financial accounts are
				' off, the function returns with that button highlighted, while the tree, voucher
				' list and data-table name ("AccountsReports") stay as they were.
				Case "AccountsReports"
					btnAccounts.BackColor = My.Settings.MyButtonHOverColor
					If SoftwareFEatures.FinancialAccounts = False Then Exit Function
					mstrDataTableName = "Accounts"
					lblExecutionFrom.Visible = False
					lblExecutionTo.Visible = False
					dtpExecutionFrom.Visible = False
					dtpExecutionTo.Visible = False
					' The voucher list covers four parent groups at once: 7, 8, 9 and 10.
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID in(7,8,9,10) ORDER BY tblVchType.VchTypeID", False, False, False, False)
					trvReports.Nodes.Clear()
					trvReports.Nodes.Add("Ledger", "Ledger", 0, 1)
					trvReports.Nodes.Add("Ledger Details", "Ledger Details", 0, 1)
					trvReports.Nodes.Add("AccountGroup Wise Ledger Balance", "AccountGroup Wise Ledger Balance", 0, 1)
					trvReports.Nodes.Add("Receipt Payment Daybook", "Receipt Payment Daybook", 0, 1)
					trvReports.Nodes.Add("Accounts Summary", "Accounts Summary", 0, 1)
					trvReports.Nodes.Add("HSNCODE Wise TaxSplit(Accounts)", "HSNCODE Wise TaxSplit(Accounts)", 0, 1)
					trvReports.Nodes.Add("Accounts BillType Wise", "Accounts BillType Wise", 0, 1)
					trvReports.Nodes.Add("Accounts SalesStaff Wise", "Accounts SalesStaff Wise", 0, 1)
					' The VAT Report is offered only when the tax mode is 1.
					If DCSApp.IntTaxmodeNONEVATGST = 1 Then trvReports.Nodes.Add("VAT Report", "VAT Report", 0, 1)
					' The ledger combo is filled from tblledger, sorted by name, and marked
					' "Loaded". This makes the load and the autocomplete setup happen once per
					' form instance.
					If cmbLedger.Tag <> "Loaded" Then
						cmbLedger.AutoCompleteSource = AutoCompleteSource.ListItems
						cmbLedger.AutoCompleteMode = AutoCompleteMode.SuggestAppend
						loadcontrol(cmbLedger, "select LID,LName from tblledger order by LName", False, False, False, False)
						cmbLedger.Tag = "Loaded"
						cmbLedger.AutoCompleteSource = AutoCompleteSource.ListItems
						cmbLedger.AutoCompleteMode = AutoCompleteMode.SuggestAppend
					End If

					trvReports.SelectedNode = trvReports.Nodes(0)
					lblcaption.Text = "Accounts Reports"
					dtpFromDate.Value = DCSApp.FyStartDate


				' Analysis is tied to the same financial-accounts feature as Accounts. Its voucher
				' list uses ParentID 1, the same types that Sales lists.
				Case "AnalysisReports"
					btnAnalysis.BackColor = My.Settings.MyButtonHOverColor
					If SoftwareFEatures.FinancialAccounts = False Then Exit Function
					mstrDataTableName = "Analysis"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=1 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					trvReports.Nodes.Clear()
					' Apart from the Agent report, each Analysis node uses its own text as its
					' key, so every key here is unique.
					trvReports.Nodes.Add("Daily Profit Statement", "Daily Profit Statement", 0, 1)
					trvReports.Nodes.Add("Daily Profit Statement With Tax", "Daily Profit Statement With Tax", 0, 1)
					trvReports.Nodes.Add("Daily Profit Statement BillWise", "Daily Profit Statement BillWise", 0, 1)
					trvReports.Nodes.Add("ItemWise Profit Statement", "ItemWise Profit Statement", 0, 1)
					trvReports.Nodes.Add("CategoryWise Profit Statement", "CategoryWise Profit Statement", 0, 1)
					trvReports.Nodes.Add("ManufactureWise Profit Statement", "ManufactureWise Profit Statement", 0, 1)
					If DCSApp.blnAgent Then trvReports.Nodes.Add("AgentWise Profit Statement", "AgentWise Profit Statement", 0, 1)
					trvReports.Nodes.Add("UserWise Profit Statement", "UserWise Profit Statement", 0, 1)
					trvReports.Nodes.Add("Fast Moving Item", "Fast Moving Item", 0, 1)
					trvReports.Nodes.Add("High Volume Sales Items", "High Volume Sales Items", 0, 1)
					trvReports.Nodes.Add("Bill wise Loyalty Profit Report", "Bill wise Loyalty Profit Report", 0, 1)


					trvReports.SelectedNode = trvReports.Nodes(0)
					lblcaption.Text = "Analysis Reports"
					dtpFromDate.Value = DCSApp.FyStartDate

				' Repacking is cut short, after its button is highlighted, when the
				' order/delivery-note feature is off. Otherwise it lists ParentID 20 types and
				' four day-book nodes.
				Case "Repacking"
					btnRepacking.BackColor = My.Settings.MyButtonHOverColor
					If SoftwareFEatures.OrderDeliveryNoteproces = False Then Exit Function
					mstrDataTableName = "Repacking"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=20 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					trvReports.Nodes.Clear()
					trvReports.Nodes.Add("Repacking Day Book", "Repacking Day Book", 0, 1)
					trvReports.Nodes.Add("Repacking Day Book", "Repacking Details", 0, 1)
					trvReports.Nodes.Add("Repacking Day Book", "Repacking Summary", 0, 1)
					trvReports.Nodes.Add("Repacking Day Book", "Repacking Itemwise", 0, 1)


					trvReports.SelectedNode = trvReports.Nodes(0)
					lblcaption.Text = "Repacking Reports"
					dtpFromDate.Value = DCSApp.FyStartDate


				' Stock transfer is tied to SoftwareFEatures.BlnCostCentre, not to the
				' DCSApp.BlnCostCentre flag used elsewhere in this method. It lists ParentID 16
				' types.
				Case "StockTransferReports"
					btnTransfer.BackColor = My.Settings.MyButtonHOverColor
					If SoftwareFEatures.BlnCostCentre = False Then Exit Function
					mstrDataTableName = "StockTransfer"
					loadcontrol(LstVchType, "SELECT    tblVchType.VchTypeID,  CASE WHEN tblVchType.VchType = tblVchType_1.VchType THEN '' ELSE '  >  ' END + tblVchType.VchType AS VoucherType FROM  tblVchType INNER JOIN  tblVchType AS tblVchType_1 ON tblVchType.ParentID = tblVchType_1.VchTypeID  WHERE tblVchType.ParentID=16 ORDER BY tblVchType.VchTypeID", False, False, False, False)
					trvReports.Nodes.Clear()
					trvReports.Nodes.Add("Stock Transfer Day Book", "Stock Transfer Day Book", 0, 1)
					trvReports.Nodes.Add("Stock Transfer Details", "Stock Transfer Details", 0, 1)
					trvReports.Nodes.Add("Stock Transfer Itemwise", "Stock Transfer Itemwise", 0, 1)

					trvReports.SelectedNode = trvReports.Nodes(0)
					lblcaption.Text = "Stock Transfer Reports"
					dtpFromDate.Value = DCSApp.FyStartDate
			End Select

		Catch ex As Exception

			' Any error, including one from a database load, is shown with the product name as the
			' caption, and the method then returns normally. Whatever was changed before the error
			' stays changed, so the tree may be cleared or only partly filled.
			MessageBox.Show(ex.Message, My.Settings.MainProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End Try
	End Function

End Class
