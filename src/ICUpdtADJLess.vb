''' <summary>
''' The stock adjustment entry for a reduction: STOCK-LESS rows with drcrsign -1.
''' </summary>
Public Class ICUpdtADJLess
    Inherits ICUpdtADJAdd

    Public Sub New()
        MyBase.New()
        mTranType = "STOCK-LESS"
        mDrCrSign = -1
        Me.Text = "Less-Stock"
    End Sub
End Class
