Namespace POS5
''' <summary>
''' Dialog that builds one label and one drop-down list for each variant type in the passed table,
''' then looks up the product variant that best matches the chosen values; OK and ProdVar hold the
''' outcome when it closes.
''' </summary>
Public Class Savevarients
    Public OK As Boolean = False
    Public ProdVar As Integer = 0
    ''' <summary>
    ''' itemID is not set inside this class; Button1Click puts it into the lookup query as the item
    ''' filter.
    ''' </summary>
    Public itemID As Integer = 0

    Dim typeLabels As New List(Of Label)
    Dim combList As New List(Of ComboBox)
    ''' <summary>
    ''' Column 0 of D is read as the type id, column 1 as the value id, column 2 as the type name
    ''' and column 3 as the value text; rows of one type must be adjacent, since a new group starts
    ''' whenever column 0 changes.
    ''' </summary>
    Sub New(D As DataTable, itemName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Label2.Text = itemName
        label1.Visible = False
        comboBox1.Visible = False

        Dim valueTables As New List(Of DataTable)
        ' i starts at -1 so that the first group gets index 0.
        Dim i As Integer = -1
        Dim row As Integer = 0
        Dim typeID As Integer = 0
        For r = 0 To D.Rows.Count - 1 Step 1
            ' For example, rows with type ids 5, 5 and 7 give two groups: group 0 with two values
            ' and group 1 with one.
            If D.Rows(r)(0) <> typeID Then

                i += 1
                row = 0
                typeID = D.Rows(r)(0)
                Dim nTab As New DataTable
                nTab.Columns.Add("id")
                nTab.Columns.Add("value")
                valueTables.Add(nTab)
                typeLabels.Add(New Label)
                combList.Add(New ComboBox)
                typeLabels(i).Text = D.Rows(r)(2).ToString

            End If
            valueTables(i).Rows.Add()
            valueTables(i).Rows(row)(0) = D.Rows(r)(1)
            valueTables(i).Rows(row)(1) = D.Rows(r)(3)
            row += 1
        Next

        ' Each type takes a 120-pixel column starting at x=19; with three types, left ends at 379,
        ' so the form is widened to 382 because that is more than 212.
        Dim left As Integer = 19
        For i = 0 To valueTables.Count - 1 Step 1
            'add label for variant
            typeLabels(i).Location = New Point(left, 14)
            typeLabels(i).Size = New Size(100, 24)
            typeLabels(i).AutoEllipsis = True
            panel1.Controls.Add(typeLabels(i))

            'add combobox for variant
            combList(i).Location = New Point(left, 41)
            combList(i).Font = New Font("Microsoft Sans Serif", 14)
            combList(i).DropDownStyle = ComboBoxStyle.DropDownList
            combList(i).Width = 100
            Dim dwview As New DataView(valueTables(i))
            Dim dwColumns() As String = {"id", "value"}
            ' ToTable with distinct set to True keeps only unique id and value pairs, so repeated
            ' rows show once.
            combList(i).DataSource = dwview.ToTable(True, dwColumns)
            combList(i).ValueMember = "id"
            combList(i).DisplayMember = "value"
            panel1.Controls.Add(combList(i))

            left += 120

        Next
        If left + 3 > 212 Then
            Me.Width = left + 3
        End If


        ' Tab order runs through the lists from left to right, then button1, then button2.
        Dim tIndex As Integer = 0
        For i = 0 To combList.Count - 1
            combList(i).TabIndex = tIndex
            tIndex += 1
        Next
        button1.TabIndex = tIndex
        tIndex += 1
        button2.TabIndex = tIndex

    End Sub

    Sub Button2Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub
    Sub SavevarientsLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        For c = 0 To combList.Count - 1 Step 1
            ' The handler is attached only after SelectedValue is set to -1, so this reset does
            ' not run the handler.
            combList(c).SelectedValue = -1
            AddHandler combList(c).SelectedIndexChanged, AddressOf ComboBox1SelectedIndexChanged
        Next
    End Sub
    Sub Button1Click(sender As Object, e As EventArgs) Handles button1.Click
        ' sel gathers the chosen value ids as a comma list such as "3,8", which goes into the SQL
        ' IN clause.
        Dim sel As String = ""
        Dim isOk As Boolean = True
        For i = 0 To combList.Count - 1 Step 1
            If combList(i).SelectedIndex < 0 Then
                isOk = False
                MsgBox("Please Select " + typeLabels(i).Text)
                Exit For
            Else
                If i > 0 Then
                    sel += ","
                End If
                sel &= combList(i).SelectedValue
            End If
        Next
        If isOk Then
            Using db As New LNBase
                Try
                    ' The query counts how many of the chosen values each variant of the item
                    ' contains and keeps only the variant with the highest count.
                    db.SQL = "SELECT product_variant_pv_id,COUNT(variant_value_val_id) as pv FROM product_variant, product_variant_detail WHERE pv_id=product_variant_pv_id AND item_id=" & itemID & " AND variant_value_val_id IN (" & sel & ") GROUP BY product_variant_pv_id ORDER BY PV DESC LIMIT 1"
                    db.InitializeCommand()
                    db.OpenConnection()
                    db.DataReader = db.Command.ExecuteReader
                    If db.DataReader.HasRows Then
                        db.DataReader.Read()
                        Me.ProdVar = db.DataReader.Item("product_variant_pv_id")
                    End If
                    db.DataReader.Close()
                    db.CloseConnection()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Error Selecting Varient Item")
                End Try
            End Using
            ' ProdVar stays 0 when no row came back or the query threw, so the dialog stays open.
            If ProdVar > 0 Then
                OK = True
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every generated list shares this handler; button1 is enabled only while each list has a
    ''' selection.
    ''' </summary>
    Sub ComboBox1SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboBox1.SelectedIndexChanged
        Dim allSelected As Boolean = True
        For i = 0 To combList.Count - 1 Step 1
            If combList(i).SelectedIndex < 0 Then
                allSelected = False
            End If
        Next
        If allSelected Then
            button1.Enabled = True
        Else
            button1.Enabled = False

        End If
    End Sub

End Class
End Namespace
