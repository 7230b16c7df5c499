Imports System.Data.SqlClient
Imports DCSCustomControls

Partial Public Class frmInwardtransaction
    Inherits System.Windows.Forms.Form

#Region "Class Level Variable Declaration"   '***** CLASS LEVEL VARIABLE DECLARATION *****
    'Include coloumn ID to trigger PriceList Items... This ID Should not Match with DataGridViewColoumn ROwNo 
    Public Enum LinkIDs
        ''' <summary>
        ''' Each value is set explicitly, so adding members after LastBlankRow leaves existing
        ''' numbers unchanged.
        ''' </summary>
        QtyTotal = 1
        AgentCommission = 2
        Coolie = 3
        GrossAmt = 4
        GrossAfterRateDiscount = 5
        RateDiscountTotal = 6
        GrossAfterBillDiscount = 7
        GrossAfterItemDiscount = 8
        ItemDiscountTotal = 9
        TaxableAmount = 10
        NonTaxableAmount = 11
        TaxAmount = 12
        CGST = 13
        SGST = 14
        IGST = 15
        VatTotal = 16
        CessAmount = 17
        QtyCompCessAmount = 18
        FloodCessTotal = 19
        NetAmount = 20
        GSTType = 21
        INTERSTATE = 22
        Savings = 23
        AgentCommissionMode = 24
        MRPValue = 25
        LastBlankRow = 26
    End Enum

#End Region

#Region "Offer"
    'one in Offer table will only have one row.. so declared as structure and not as collection or list
    Private Structure OfferDetails
        ''' <summary>
        ''' Being a structure, assigning it copies every field, so changes made through a copy never
        ''' reach the stored offer.
        ''' </summary>
        Dim TargetPoints As Double
        Dim CustomerPointsBillWise As Boolean
        Dim DiscountAmount As Double
        Dim WhatToDoOntarget As String
        Dim OfferName As String
        ''' <summary>
        ''' Until assigned, both dates hold DateTime.MinValue and the strings hold Nothing, as in
        ''' any new structure.
        ''' </summary>
        Dim OfferStartDate As DateTime
        Dim OfferEndDate As DateTime
        Dim GiftVoucherName As String
        Dim OfferGiftID As Long
        Dim GiftWhenBillAmtGreater As Double
        Dim GiftVchAmt As Double
        Dim EligibilityBillAmount As Double
        Dim CustomerPoints As Double
        Dim GiftDescription As String
        Dim OfferID As Integer
        Dim ledgerID As Integer
    End Structure

#End Region

End Class
