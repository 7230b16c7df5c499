Partial Public Class frmItemBatch
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblUnit As DCSCustomControls.LabelDCS
    Friend WithEvents lblPer As DCSCustomControls.LabelDCS
    Friend WithEvents lblItemRates As DCSCustomControls.LabelDCS
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents pnlPieceRates As System.Windows.Forms.Panel
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents panelbatch As System.Windows.Forms.Panel
    Friend WithEvents pnlPacketRates As System.Windows.Forms.Panel
    Friend WithEvents lblPacketItemRates As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketPricelistper As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketPRATE As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketCRate As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketMRP As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketSRate1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketSarte2 As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketSarte3 As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketSarte4 As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketSrate5 As DCSCustomControls.LabelDCS
    Friend WithEvents pnlPacketBatch As System.Windows.Forms.Panel
    Friend WithEvents lblPacketUnit As DCSCustomControls.LabelDCS
    Friend WithEvents lblPacketConversion As DCSCustomControls.LabelDCS
    Friend WithEvents pnlRateBox As System.Windows.Forms.Panel
    Friend WithEvents lblBoxItemRates As DCSCustomControls.LabelDCS
    Friend WithEvents lblPriceListPer As DCSCustomControls.LabelDCS
    Friend WithEvents lblBoxPrate As DCSCustomControls.LabelDCS
    Friend WithEvents lblBoxCrate As DCSCustomControls.LabelDCS
    Friend WithEvents lblBoxMRP As DCSCustomControls.LabelDCS
    Friend WithEvents lblBoxSrate1 As DCSCustomControls.LabelDCS
    Friend WithEvents lblBoxSrate2 As DCSCustomControls.LabelDCS
    Friend WithEvents pnlBoxBatch As System.Windows.Forms.Panel
    Friend WithEvents lblBoxUnit As DCSCustomControls.LabelDCS
    Friend WithEvents lblBoxConversion As DCSCustomControls.LabelDCS
End Class
