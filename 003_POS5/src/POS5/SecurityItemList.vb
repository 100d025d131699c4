Namespace POS5
''' <summary>One permission item: its number (SecurityVal's index), label and parent item (0 = top).</summary>
Public Class SecItemsClass
    ''' <summary>
    ''' The item's number; changing one here changes which SecurityVal index the item stands for,
    ''' and rows already stored under the old number stay as they are.
    ''' </summary>
    Public ID As Integer
    Public Name As String
    Public Parent As Integer
    Public Sub New(ByVal id As Integer, ByVal name As String, ByVal parent As Integer)
        Me.ID = id
        Me.Name = name
        Me.Parent = parent
    End Sub
End Class

''' <summary>
''' The permission items the program checks through SecurityVal, in the form SecurityTemplate's
''' code text lists them; CheckSecurityVals (at every sign-in) adds those missing from security_items.
''' </summary>
Public Class SecurityItemList
    ''' <summary>
    ''' Filled in the constructor with each group's top item (Parent 0) first, followed by its
    ''' children.
    ''' </summary>
    Public items As New List(Of SecItemsClass)

    Public Sub New()
        ' The numbers are not in sequence because the list is grouped by parent. For example, 15,
        ' 28 and 29 sit under 1 ("Sales"), and 19 to 26 sit under 10 ("Settings").
        items.Add(New SecItemsClass(1, "Sales", 0))
        items.Add(New SecItemsClass(15, "Sale and purchase button 2", 1))
        items.Add(New SecItemsClass(28, "Move Outs / to account", 1))
        items.Add(New SecItemsClass(29, "From account", 1))
        items.Add(New SecItemsClass(2, "Items", 0))
        items.Add(New SecItemsClass(3, "Add items to inventory", 2))
        items.Add(New SecItemsClass(4, "Edit item", 2))
        items.Add(New SecItemsClass(6, "Item return", 2))
        items.Add(New SecItemsClass(16, "Add category", 2))
        items.Add(New SecItemsClass(17, "Edit category", 2))
        items.Add(New SecItemsClass(18, "Delete category", 2))
        items.Add(New SecItemsClass(36, "See cost price", 2))
        items.Add(New SecItemsClass(37, "Edit base price 1", 2))
        items.Add(New SecItemsClass(38, "Edit base price 2", 2))
        items.Add(New SecItemsClass(7, "Customers", 0))
        items.Add(New SecItemsClass(8, "Purchases", 0))
        items.Add(New SecItemsClass(9, "Suppliers", 0))
        items.Add(New SecItemsClass(30, "Cash Out", 0))
        items.Add(New SecItemsClass(11, "Reports and dashboard", 0))
        items.Add(New SecItemsClass(10, "Settings", 0))
        items.Add(New SecItemsClass(19, "Report Designs", 10))
        items.Add(New SecItemsClass(20, "Company", 10))
        items.Add(New SecItemsClass(21, "Receipt", 10))
        items.Add(New SecItemsClass(22, "Preferences", 10))
        items.Add(New SecItemsClass(23, "Employees", 10))
        items.Add(New SecItemsClass(24, "Sales options", 10))
        items.Add(New SecItemsClass(25, "Stock", 10))
        items.Add(New SecItemsClass(26, "Activity Log", 10))
    End Sub

    ''' <summary>
    ''' Makes sure every item in the list has a row in security_items without disturbing rows
    ''' already there.
    ''' </summary>
    Public Sub CheckSecurityVals()
        Using cn As New LNBase
            Try
                ' All inserts share one transaction, so a failure on any item rolls back the whole
                ' batch and reports the error in a message box instead of throwing.
                cn.InitializeTransaction()
                For Each it As SecItemsClass In items
                    ' INSERT IGNORE skips a row that would break a unique key instead of failing,
                    ' so an item already present keeps its stored label and parent, and running
                    ' this on every sign-in adds only the missing items.
                    ExecParams(cn, "INSERT IGNORE INTO security_items (itemid, description, parent) VALUES (@0, @1, @2);", it.ID, it.Name, it.Parent)
                Next
                cn.CommitTransaction()
            Catch ex As Exception
                cn.RollbackTransaction()
                MessageBox.Show(ex.Message, "Error Checking Security Items")
            End Try
        End Using
    End Sub
End Class
End Namespace
