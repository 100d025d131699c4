Namespace POS5
''' <summary>
''' The payment box of a sale or purchase: the amount due (Gtotal, plus tax at the rate in settings
''' when addTax), the amount given (textBox2), the tax (textBox3) and the change (textBox4). OK is
''' refused while less than the amount due is given; without fullPayment a customer may owe up to
''' Climit. printRec and PrintPreview start the two ticks and tell the caller whether to print the
''' receipt; without AskPrint the ticks can't be changed.
''' </summary>
Public Class Accept_Pament
    Public Climit As Decimal = 0
    Public Gtotal As Decimal = 0
    Public custID As Integer
    Public OK As Boolean = False
    Public printRec As Boolean = False
    Public PrintPreview As Boolean = False
    Public AskPrint As Boolean = True
    Private addTax As Boolean
    Private fullPayment As Boolean
    Public Sub New(ByVal addTax As Boolean, ByVal fullPayment As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        Me.addTax = addTax
        Me.fullPayment = fullPayment
        AddHandler textBox2.KeyPress, AddressOf DecimalKeyPress
        AddHandler textBox3.KeyPress, AddressOf DecimalKeyPress
    End Sub

    ''' <summary>Tax rate in percent (settings row 18).</summary>
    Public Shared Function TaxRate() As Decimal
        Return xVal(DBSetting(18, ""))
    End Function

    Sub Accept_PamentLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        textBox3.Text = Money(If(addTax, Math.Round(Gtotal * TaxRate() / 100D, 2), 0D))
        textBox3.ReadOnly = Not addTax
        checkBox1.Checked = printRec
        checkBox2.Checked = PrintPreview
        checkBox1.Enabled = AskPrint
        checkBox2.Enabled = AskPrint
        textBox2.Text = Money(Due)
        FindChange(Nothing, Nothing)
        textBox2.SelectAll()
        textBox2.Focus()
    End Sub

    ''' <summary>Gtotal plus the tax.</summary>
    Public ReadOnly Property Due As Decimal
        Get
            Return Gtotal + xVal(textBox3.Text)
        End Get
    End Property

    Sub FindChange(ByVal sender As Object, ByVal e As EventArgs) Handles textBox2.TextChanged, textBox3.TextChanged
        label5.Text = Money(Due)
        textBox4.Text = Money(Math.Max(0D, xVal(textBox2.Text) - Due))
    End Sub

    Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        Dim allowed As Decimal = If(fullPayment, 0D, Climit)
        If xVal(textBox2.Text) < Due - allowed Then
            MsgBox("The amount given is less than the amount due (" & Money(Due) & ").")
            Return
        End If
        OK = True
        printRec = checkBox1.Checked
        PrintPreview = checkBox2.Checked
        Me.Close()
    End Sub

    Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        OK = False
        Me.Close()
    End Sub
End Class
End Namespace
