''' <summary>
''' The features of each software version (FREE, BASIC, STANDARD, PREMIUM). Creating it loads the
''' features of the chosen version (DCSApp.SoftwareType, saved as the "SoftwareType" setting by
''' frmSoftwareFEatures; PREMIUM when none is saved) into SoftwareFEatures.
''' </summary>
Public Class clsfeaturecontrol
    ''' <summary>One row per feature: its name and Y or N for the FREE, BASIC, STANDARD and PREMIUM versions.</summary>
    Public features(,) As String

    ''' <summary>
    ''' The versions in column order. A version's index here plus one is its column in features,
    ''' which is how CheckFeatureAvailable finds it.
    ''' </summary>
    Private Shared ReadOnly Versions() As String = {"FREE", "BASIC", "STANDARD", "PREMIUM"}
    ''' <summary>
    ''' Each entry is a feature name followed by one Y or N per version, in the order of Versions.
    ''' An entry needs exactly Versions.Length + 1 comma-separated cells to fit its row of features,
    ''' and no name may contain a comma.
    ''' </summary>
    Private Shared ReadOnly Table() As String = {
        "Item Master,Y,Y,Y,Y", "Sales,Y,Y,Y,Y", "Purchase,Y,Y,Y,Y", "Sales and Purchase Returns,Y,Y,Y,Y", "Stock Journal,Y,Y,Y,Y",
        "Reports,Y,Y,Y,Y", "Report Designer,Y,Y,Y,Y", "Backup and Restore,Y,Y,Y,Y", "Barcode,Y,Y,Y,Y",
        "Financial Accounts,N,Y,Y,Y", "Customer Supplier Balance,N,Y,Y,Y", "Price List,N,Y,Y,Y", "Agent,N,Y,Y,Y", "Area,N,Y,Y,Y",
        "Multi Language,N,Y,Y,Y", "Cost Centre,N,N,Y,Y", "Unit Conversion,N,N,Y,Y", "Customer Offers,N,N,Y,Y", "WhatsApp Email SMS,N,N,Y,Y",
        "Cash Counter,N,N,Y,Y", "Order Delivery Note Process,N,N,Y,Y", "Repacking Group Item,N,N,Y,Y", "Weighing Machine,N,N,Y,Y",
        "TeamViewer Support,N,N,Y,Y", "Multi User,N,N,Y,Y", "Extra Voucher Creation,N,N,N,Y", "Board Rate Updator,N,N,N,Y",
        "Mobile App Connect,N,N,N,Y", "Currency Exchange,N,N,N,Y", "E-Store,N,N,N,Y"}

    Public Sub New()
        ' There is one row per Table entry and Versions.Length + 1 columns, one for the name and
        ' one per version. The 30 entries give a 30 by 5 array.
        ReDim features(Table.Length - 1, Versions.Length)
        For i As Integer = 0 To Table.Length - 1
            Dim cells() As String = Table(i).Split(","c)
            For j As Integer = 0 To cells.Length - 1
                features(i, j) = cells(j)
            Next
        Next
        ' A version already set on DCSApp takes priority over the saved setting. Only the setting
        ' is upper-cased here, so CheckFeatureAvailable upper-cases the version again.
        If DCSApp.SoftwareType = "" Then DCSApp.SoftwareType = UCase(GetSettings("SoftwareType"))
        ' When nothing is saved, every feature of the last column applies.
        If DCSApp.SoftwareType = "" Then DCSApp.SoftwareType = "PREMIUM"
        ' Each flag looks its feature name up in the table. A name with no matching row comes out
        ' False.
        With SoftwareFEatures
            .BlnCostCentre = CheckFeatureAvailable("Cost Centre")
            .ExtraVoucherCreation = CheckFeatureAvailable("Extra Voucher Creation")
            .UnitConversion = CheckFeatureAvailable("Unit Conversion")
            .CustomerOffer = CheckFeatureAvailable("Customer Offers")
            .WhatsappEmailSMS = CheckFeatureAvailable("WhatsApp Email SMS")
            .Multilanguage = CheckFeatureAvailable("Multi Language")
            .BarCode = CheckFeatureAvailable("Barcode")
            .FinancialAccounts = CheckFeatureAvailable("Financial Accounts")
            .CustomerSupplierBalance = CheckFeatureAvailable("Customer Supplier Balance")
            .TeamViewerSupport = CheckFeatureAvailable("TeamViewer Support")
            .RepackingGroupItem = CheckFeatureAvailable("Repacking Group Item")
            .cashCounter = CheckFeatureAvailable("Cash Counter")
            .OrderDeliveryNoteproces = CheckFeatureAvailable("Order Delivery Note Process")
            .BoardRateUpdator = CheckFeatureAvailable("Board Rate Updator")
            .WeighingMachineDeviceIn = CheckFeatureAvailable("Weighing Machine")
            .MobileAppNexeraConnect = CheckFeatureAvailable("Mobile App Connect")
            .Agent = CheckFeatureAvailable("Agent")
            .Area = CheckFeatureAvailable("Area")
            .pricelist = CheckFeatureAvailable("Price List")
            .CurrencyExchange = CheckFeatureAvailable("Currency Exchange")
            .MultiUser = CheckFeatureAvailable("Multi User")
            .Estorebiz = CheckFeatureAvailable("E-Store")
        End With
    End Sub

    ''' <summary>Whether the feature is in the chosen software version.</summary>
    Public Function CheckFeatureAvailable(ByVal Feature As String) As Boolean
        ' IndexOf gives -1 for an unknown version, which makes col 0. That fails the col > 0 test
        ' below, so every feature then reads False. For example, STANDARD is index 2 and reads
        ' column 3.
        Dim col As Integer = Array.IndexOf(Versions, UCase(DCSApp.SoftwareType)) + 1
        For i As Integer = 0 To features.GetLength(0) - 1
            ' Names are matched ignoring case, and the first matching row decides. For example,
            ' "cost centre" under BASIC reads column 2, which holds N, so the result is False.
            If String.Equals(features(i, 0), Feature, StringComparison.OrdinalIgnoreCase) Then Return col > 0 AndAlso features(i, col) = "Y"
        Next
        ' A feature that is not in the table is never available.
        Return False
    End Function
End Class
