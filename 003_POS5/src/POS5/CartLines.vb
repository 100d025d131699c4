Imports System.IO

Namespace POS5
''' <summary>
''' What MoveOut and the sale page (and purchase through it) share: the item-suggestion list under
''' the scan box and the sitem lines in the cart panel. One piece of code serves both pages.
''' </summary>
Module CartLines
    ''' <summary>Sets up DG, the suggestion list shown on page under the scan box textBox1.</summary>
    Public Sub SetupSuggestGrid(page As Control, DG As DataGridView, textBox1 As TextBox, font As Font, colWidth As Integer)
        DG.Name = "DG001"
        DG.Width = 500
        DG.Height = 1
        DG.BorderStyle = BorderStyle.Fixed3D
        DG.Font = font
        DG.Location = New Point(textBox1.Location.X, textBox1.Location.Y + (textBox1.Height))
        page.Controls.Add(DG)
        DG.BringToFront()
        DG.Width = textBox1.Width
        DG.Anchor = AnchorStyles.Left + AnchorStyles.Top + AnchorStyles.Right
        DG.ColumnHeadersVisible = False
        DG.RowHeadersVisible = False
        DG.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DG.ReadOnly = True
        DG.AllowUserToAddRows = False
        DG.AllowUserToDeleteRows = False
        DG.AllowUserToOrderColumns = False
        DG.AllowUserToResizeColumns = False
        DG.AllowUserToResizeRows = False
        DG.Columns.Add("IDCol", "ID")
        DG.Columns.Add("NameCol", "Name")
        DG.Columns.Add("QtyCol", "Quantity")
        DG.Columns.Add("PriceCol", "Price")
        With DG.Columns(0)
            .Visible = False
        End With
        With DG.Columns(1)
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        With DG.Columns(2)
            .Width = colWidth
        End With
        With DG.Columns(3)
            .Width = colWidth
        End With
        DG.Visible = False
    End Sub

    ''' <summary>Makes a click on ctrl or any control in it (but the scan box, its label and the list) run OutClick.</summary>
    Public Sub HideOnClick(ctrl As Control, OutClick As EventHandler)
        AddHandler ctrl.Click, OutClick
        For Each child As Control In ctrl.Controls
            If LCase(child.Name) <> "textbox1" And LCase(child.Name) <> "label1" And LCase(child.Name) <> "dg001" Then
                AddHandler child.Click, OutClick
                If child.HasChildren Then
                    HideOnClick(child, OutClick)
                End If
            End If
        Next
    End Sub

    ''' <summary>Base units of item id in the lines of panel1.</summary>
    Public Function CartQty(panel1 As Control, id As Integer) As Decimal
        CartQty = 0
        For Each line As sItem In panel1.Controls
            If line.ID = id Then
                CartQty += line.Ext_qty
            End If
        Next
    End Function

    ''' <summary>Collapses every line of panel1 but sender.</summary>
    Public Sub CollapseLines(panel1 As Control, sender As Object)
        For Each line As sItem In panel1.Controls
            If line IsNot sender Then
                line.Height = 36
                line.BackColor = Color.White
            End If
        Next
    End Sub

    ''' <summary>The total of the lines of panel1, returns taken off.</summary>
    Public Function CartTotal(panel1 As Control) As Decimal
        Dim amount As Decimal = 0
        For Each line As sItem In panel1.Controls
            If line.returnItem Then
                amount -= xVal(line.Amount.Text)
            Else
                amount += xVal(line.Amount.Text)
            End If
        Next
        Return amount
    End Function

    ''' <summary>Adds the new (hidden, opened) line xitem to panel1; CloseItem and Sum follow its events.</summary>
    Public Sub AddCartLine(panel1 As Control, xitem As sItem, CloseItem As EventHandler, Sum As EventHandler)
        xitem.Visible = False
        CloseItem(xitem, Nothing)
        AddHandler xitem.Enter, CloseItem
        AddHandler xitem.Amount.TextChanged, Sum
        AddHandler xitem.Amount.ForeColorChanged, Sum
        ' Added before it is sized: joining the panel re-records (on Mono) the anchors of its parts where
        ' they stand, and Mono does not move a hidden part (the expiry date) while the line widens.
        panel1.Controls.Add(xitem)
        xitem.Height = (32 * 4)
        xitem.Width = panel1.Width
    End Sub

    ''' <summary>Shows the item's stored picture (img column) on its line.</summary>
    Public Sub ShowItemPicture(xitem As sItem, img As Object)
        Dim bytes As Byte() = TryCast(img, Byte())
        If bytes IsNot Nothing Then
            Using ms As Stream = New MemoryStream(bytes)
                xitem.pictureBox1.Image = Image.FromStream(ms)
            End Using
        Else
            xitem.pictureBox1.Image = Nothing
        End If
    End Sub
End Module
End Namespace
