Namespace POS5
''' <summary>
''' The Items screen (MainForm's Items button): holds the item pages and shows one at a time,
''' switched by Moveto as SalesHolder.Switch does: "item" the item list, "category" the
''' categories, "count" the stock-count sessions.
''' </summary>
Public Class ItemsHolder
    Public _items As New ItemList
    Public _categories As New categories
    Public _count As New CountList
    Private currentPage As String = "item"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Mono's flow panel ignores RightToLeft: its flow direction sets the buttons at the right as .NET does.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then flowLayoutPanel1.FlowDirection = FlowDirection.RightToLeft

        For Each c As Control In New Control() {_count, _categories, _items}
            c.Visible = False
            Me.Controls.Add(c)
            c.Dock = DockStyle.Fill
            c.BringToFront()
        Next
        _items.Visible = True
    End Sub
    Public Sub Moveto(ByVal page As String)
        currentPage = page
        Select Case page
            Case "item"
                _categories.Visible = False
                _count.Visible = False
                _items.Visible = True
                label1.Text = "Items"
                _items.ItemLoad(_items.textBox1.Text, 1)
            Case "category"
                _items.Visible = False
                _count.Visible = False
                _categories.Visible = True
                label1.Text = "Categories"
                _categories.Reload(1)
            Case "count"
                _items.Visible = False
                _categories.Visible = False
                _count.Visible = True
                label1.Text = "Stock Count"
                _count.Reload(1)
        End Select
        ShowMenu()
    End Sub
    ''' <summary>Hides the button of the page already shown.</summary>
    Public Sub ShowMenu()
        button1.Visible = currentPage <> "item"
        button2.Visible = currentPage <> "category"
        button3.Visible = currentPage <> "count"
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        Moveto("item")
    End Sub
    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Moveto("category")
    End Sub
    Sub Button3Click(sender As Object, e As EventArgs) Handles button3.Click
        Moveto("count")
    End Sub
End Class
End Namespace
