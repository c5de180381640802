Namespace Dalnoren.Consumables
Partial Class frmConsumables
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblPrice6 As System.Windows.Forms.Label
    Friend WithEvents txtAvailable6 As System.Windows.Forms.TextBox
    Friend WithEvents lblProdDesc6 As System.Windows.Forms.Label
    Friend WithEvents lblAvailable6 As System.Windows.Forms.Label
    Friend WithEvents lblSupp6 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo6 As System.Windows.Forms.Label
    Friend WithEvents lblSupplier6 As System.Windows.Forms.Label
    Friend WithEvents lblPart6 As System.Windows.Forms.Label
    Friend WithEvents lblBrd6 As System.Windows.Forms.Label
    Friend WithEvents lblBrand6 As System.Windows.Forms.Label
    Friend WithEvents lblPrice5 As System.Windows.Forms.Label
    Friend WithEvents txtAvailable5 As System.Windows.Forms.TextBox
    Friend WithEvents lblAvailable5 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo5 As System.Windows.Forms.Label
    Friend WithEvents lblPart5 As System.Windows.Forms.Label
    Friend WithEvents lblBrand5 As System.Windows.Forms.Label
    Friend WithEvents lblBrd5 As System.Windows.Forms.Label
    Friend WithEvents lblSupplier5 As System.Windows.Forms.Label
    Friend WithEvents lblSupp5 As System.Windows.Forms.Label
    Friend WithEvents lblProdDesc5 As System.Windows.Forms.Label
    Friend WithEvents lblPrice4 As System.Windows.Forms.Label
    Friend WithEvents txtAvailable4 As System.Windows.Forms.TextBox
    Friend WithEvents lblAvailable4 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo4 As System.Windows.Forms.Label
    Friend WithEvents lblPart4 As System.Windows.Forms.Label
    Friend WithEvents lblBrand4 As System.Windows.Forms.Label
    Friend WithEvents lblBrd4 As System.Windows.Forms.Label
    Friend WithEvents lblSupplier4 As System.Windows.Forms.Label
    Friend WithEvents lblSupp4 As System.Windows.Forms.Label
    Friend WithEvents lblProdDesc4 As System.Windows.Forms.Label
    Friend WithEvents lblPrice3 As System.Windows.Forms.Label
    Friend WithEvents txtAvailable3 As System.Windows.Forms.TextBox
    Friend WithEvents lblAvailable3 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo3 As System.Windows.Forms.Label
    Friend WithEvents lblPart3 As System.Windows.Forms.Label
    Friend WithEvents lblBrand3 As System.Windows.Forms.Label
    Friend WithEvents lblBrd3 As System.Windows.Forms.Label
    Friend WithEvents lblSupplier3 As System.Windows.Forms.Label
    Friend WithEvents lblSupp3 As System.Windows.Forms.Label
    Friend WithEvents lblProdDesc3 As System.Windows.Forms.Label
    Friend WithEvents lblPrice2 As System.Windows.Forms.Label
    Friend WithEvents txtAvailable2 As System.Windows.Forms.TextBox
    Friend WithEvents lblAvailable2 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo2 As System.Windows.Forms.Label
    Friend WithEvents lblPart2 As System.Windows.Forms.Label
    Friend WithEvents lblBrand2 As System.Windows.Forms.Label
    Friend WithEvents lblBrd2 As System.Windows.Forms.Label
    Friend WithEvents lblSupplier2 As System.Windows.Forms.Label
    Friend WithEvents lblSupp2 As System.Windows.Forms.Label
    Friend WithEvents lblProdDesc2 As System.Windows.Forms.Label
    Friend WithEvents lblPrice1 As System.Windows.Forms.Label
    Friend WithEvents txtAvailable1 As System.Windows.Forms.TextBox
    Friend WithEvents lblAvailable1 As System.Windows.Forms.Label
    Friend WithEvents lblPartNo1 As System.Windows.Forms.Label
    Friend WithEvents lblPart1 As System.Windows.Forms.Label
    Friend WithEvents lblBrand1 As System.Windows.Forms.Label
    Friend WithEvents lblBrd1 As System.Windows.Forms.Label
    Friend WithEvents lblSupplier1 As System.Windows.Forms.Label
    Friend WithEvents lblSupp1 As System.Windows.Forms.Label
    Friend WithEvents lblProdDesc1 As System.Windows.Forms.Label
    Friend WithEvents txtQty1 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus10 As System.Windows.Forms.Button
    Friend WithEvents btnPlus10 As System.Windows.Forms.Button
    Friend WithEvents txtQty10 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus9 As System.Windows.Forms.Button
    Friend WithEvents btnPlus9 As System.Windows.Forms.Button
    Friend WithEvents txtQty9 As System.Windows.Forms.TextBox
    Friend WithEvents btnMinus8 As System.Windows.Forms.Button
    Friend WithEvents btnPlus8 As System.Windows.Forms.Button

End Class
End Namespace
