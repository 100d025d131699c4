Namespace POS5
''' <summary>
''' The customer list page (CustomersHolder): customers are the contacts flagged customer (and
''' active, for the caches MainForm keeps). It lists, searches and pages them, adds and edits one
''' (with Person_supplier's flag for being a supplier as well), and shows the chosen one's
''' transactions (Person_history, whose View Detail opens SaleHistory). The supplier page is this
''' page with IsSupplier set.
''' </summary>
Public Class customers
    Public IsSupplier As Boolean = False
    ''' <summary>The contact in the editor, 0 for a new one.</summary>
    Public EditID As Integer = 0
    Public page As Integer = 1
    ''' <summary>The rows listed last.</summary>
    Public Rows As New DataTable
    Public _flag As New Person_supplier
    Public _history As New Person_history

    Public Sub New()
        Me.New(False)
    End Sub

    Public Sub New(ByVal supplier As Boolean)

        ' This call is required by the designer.
        IsSupplier = supplier
        InitializeComponent()

        pagination1.myParent = Me
        panel2.Controls.Add(_flag)
        _flag.Location = New Point(0, 60)
        _flag.Size = New Size(240, 80)
        _flag.checkBox3.Location = New Point(4, 4)
        If IsSupplier Then
            _flag.checkBox3.Text = "Customer"
            label1.Text = "Suppliers"
        End If
        panel3.Controls.Add(_history)
        _history.Dock = DockStyle.Fill
        Dim t As New DataTable
        t.Columns.Add("vm", GetType(Integer))
        t.Columns.Add("dm")
        t.Rows.Add(1, "<Custom Range>")
        For Each p As String In {"Today", "Yesterday", "This Week", "Last Week", "This Month", "Last Month", "This Year"}
            t.Rows.Add(t.Rows.Count + 1, p)
        Next
        _history.comboBox7.DataSource = t
        _history.comboBox7.ValueMember = "vm"
        _history.comboBox7.DisplayMember = "dm"
        AddHandler textBox1.KeyPress, Sub(s, e) If e.KeyChar = ControlChars.Cr Then LoadCustomers(textBox1.Text, -1, 1) : e.Handled = True
        NewContact()
    End Sub

    Private ReadOnly Property Flag As String
        Get
            Return If(IsSupplier, "supplier", "customer")
        End Get
    End Property

    ''' <summary>
    ''' Lists page page (ItemsPerPage a page) of the contacts whose name or id holds search; with id
    ''' above 0 that contact is chosen and opened in the editor.
    ''' </summary>
    Public Sub LoadCustomers(ByVal search As String, ByVal id As Integer, ByVal page As Integer)
        If page < 1 Then page = 1
        Me.page = page
        textBox1.Text = search
        Dim cond As String = Flag & " = TRUE AND (cname LIKE @0 OR id LIKE @0)"
        Dim c As DataTable = QueryTable("SELECT COUNT(*) FROM contacts WHERE " & cond & ";", "%" & search & "%")
        If c Is Nothing Then Return
        pagination1.Paginate(CInt(c.Rows(0)(0)))
        Dim t As DataTable = QueryTable("SELECT id, cname AS name, IF(active, 'Yes', 'No') AS active FROM contacts WHERE " & cond & " ORDER BY cname, id LIMIT " & (page - 1) * ItemsPerPage & ", " & ItemsPerPage & ";", "%" & search & "%")
        If t Is Nothing Then Return
        Rows = t
        dataGridView1.DataSource = Rows
        pagination1.ItemsCount(Rows.Rows.Count, page)
        If id > 0 Then
            For Each r As DataGridViewRow In dataGridView1.Rows
                If CInt(r.Cells(0).Value) = id Then dataGridView1.CurrentCell = r.Cells(1)
            Next
            LoadContact(id)
        End If
    End Sub

    ''' <summary>pagination's page change.</summary>
    Public Sub Reload(ByVal page As Integer)
        LoadCustomers(textBox1.Text, -1, page)
    End Sub

    ''' <summary>Opens contact id in the editor and lists its transactions of this year.</summary>
    Public Sub LoadContact(ByVal id As Integer)
        Dim t As DataTable = QueryTable("SELECT * FROM contacts WHERE id = @0;", id)
        If t Is Nothing OrElse t.Rows.Count = 0 Then Return
        EditID = id
        textBox2.Text = t.Rows(0)("cname").ToString
        checkBox1.Checked = CBool(t.Rows(0)("active"))
        _flag.checkBox3.Checked = CBool(t.Rows(0)(If(IsSupplier, "customer", "supplier")))
        label3.Text = "#" & id
        _history.ID = id
        _history.Init()
        _history.comboBox7.SelectedValue = 8
        _history.ComboBox7SelectionChangeCommitted(Nothing, Nothing)
    End Sub

    Public Sub NewContact()
        EditID = 0
        textBox2.Text = ""
        checkBox1.Checked = True
        _flag.checkBox3.Checked = False
        label3.Text = "New"
        _history.ID = 0
    End Sub

    ''' <summary>
    ''' Saves the editor as a new contact or over EditID, then refreshes MainForm's caches of customers
    ''' and suppliers and the list. Returns the contact id, 0 when nothing was saved.
    ''' </summary>
    Public Function SaveContact() As Integer
        If textBox2.Text.Trim = "" Then
            MsgBox("Please enter a name.")
            Return 0
        End If
        Dim other As Boolean = _flag.checkBox3.Checked
        Dim id As Integer = EditID
        Using con As New LNBase
            Try
                con.InitializeTransaction()
                If id = 0 Then
                    Integer.TryParse(DMax("contacts", "id", "").ToString, id)
                    id += 1
                    ExecParams(con, "INSERT INTO contacts (id, cname, customer, supplier, active) VALUES (@0, @1, @2, @3, @4);", id, textBox2.Text.Trim, Not IsSupplier Or other, IsSupplier Or other, checkBox1.Checked)
                Else
                    ExecParams(con, "UPDATE contacts SET cname = @1, customer = @2, supplier = @3, active = @4 WHERE id = @0;", id, textBox2.Text.Trim, Not IsSupplier Or other, IsSupplier Or other, checkBox1.Checked)
                End If
                con.CommitTransaction()
            Catch ex As Exception
                con.RollbackTransaction()
                MessageBox.Show(ex.Message, "Error Saving Contact")
                Return 0
            End Try
        End Using
        AuditLog(If(IsSupplier, "Supplier #", "Customer #") & id & If(EditID = 0, " Created", " Modified"))
        LoadData("contacts", "customers", "customer = true and active = true", "cname", "id, cname")
        LoadData("contacts", "supplier", "supplier = true and active = true", "cname", "id, cname")
        LoadCustomers(textBox1.Text, id, page)
        Return id
    End Function

    Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        NewContact()
        textBox2.Focus()
    End Sub

    Sub Button3Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        SaveContact()
    End Sub

    Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        LoadCustomers(textBox1.Text, -1, 1)
    End Sub

    Sub DataGridView1CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dataGridView1.CellClick
        If e.RowIndex < 0 Then Return
        LoadContact(CInt(dataGridView1.Rows(e.RowIndex).Cells(0).Value))
    End Sub
End Class
End Namespace
