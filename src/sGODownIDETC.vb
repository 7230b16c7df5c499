''' <summary>
''' Parent voucher types by the stock operation they stand for (clstransactionStockJournal picks
''' the voucher's tables by them). The values are the parent voucher type IDs of tblVchType.
''' </summary>
Public Module sGODownIDETC

    Public Enum createGodownOperation
        Sales = 1
        purchase = 2
        SalesReturn = 3
        PurchaseReturn = 4
        DeliveryNoteReceiptNote = 5
        MateriealReceiptDespatch = 6
        MaterialConversion = 16
        Stockjournal = 17
        Reversejournal = 17
        physicalstock = 1005
        Order = 14
        PurchaseOrder = 15
        Quotation = 18
        Enquiry = 90
        Approve = 90
        POSBILL = 1
    End Enum

End Module
