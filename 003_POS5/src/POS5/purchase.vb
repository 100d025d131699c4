Namespace POS5
''' <summary>
''' The purchase page (PurchaseHolder): the sale page with IsPurchase set, so one piece of code
''' serves both. It records a purchase from a supplier in purchase_orders / purchases at cost
''' prices; paying posts it (PostSales type 2) and brings the stock and expiry batches in.
''' </summary>
Public Class purchase
    Inherits sale
    Public Sub New()
        MyBase.New(True)
    End Sub
End Class
End Namespace
