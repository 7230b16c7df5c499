Partial Public Class frmCashCounter
    Inherits System.Windows.Forms.Form

    Dim MblnEditMode As Boolean
    Dim MParentVchTypeID As Long

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents tlpMain As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents tlpDate As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TableLayoutPanel2 As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents btnVersion As System.Windows.Forms.Button
    Friend WithEvents btnsettings As System.Windows.Forms.Button
    Friend WithEvents LabelDCS1 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS2 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS3 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS4 As DCSCustomControls.LabelDCS
    Friend WithEvents tlpGrid As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tlpSave As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents tlpAmount As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS15 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS13 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS10 As DCSCustomControls.LabelDCS
    Friend WithEvents cmbCardLedger As DCSCustomControls.ComboBoxDCS
    Friend WithEvents LabelDCS6 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS7 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS9 As DCSCustomControls.LabelDCS
    Friend WithEvents tlpPrint As DCSCustomControls.TableLayoutPanelDCS
    Friend WithEvents LabelDCS8 As DCSCustomControls.LabelDCS
    Friend WithEvents LabelDCS16 As DCSCustomControls.LabelDCS
    Friend WithEvents cmbPrintScheme2 As DCSCustomControls.ComboBoxDCS
    Friend WithEvents btnTestPrint1 As System.Windows.Forms.Button
    Friend WithEvents btnTestPrint2 As System.Windows.Forms.Button
    Friend WithEvents btnCloseprintSettings As System.Windows.Forms.Button
    Friend WithEvents lblPrintSettings As DCSCustomControls.LabelDCS
End Class
