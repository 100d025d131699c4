' A page navigator control. Paginate builds the page list from a total item count. The first,
' previous, next and last buttons, a combo selection, or a page number typed with Enter each set
' page and call GotoPage. GotoPage clamps the page through ControlBtn, which also enables the
' buttons and syncs the combo box, and then asks the parent to Reload that page. The control hides
' itself when every item fits on one page.
Namespace POS5
Public Partial Class pagination
	Public Sub New()
		' The Me.InitializeComponent call is required for Windows Forms designer support.
		Me.InitializeComponent()
	End Sub
    Public page As Integer = 1
    Public pages As Integer = 1
    ''' <summary>
    ''' This must expose a Reload method that takes the page number. When it is unset, it defaults
    ''' to the control's Parent on the first navigation.
    ''' </summary>
    Public myParent As Object
    Private totalCount As Integer = 0
    Public Sub ItemsCount(ByVal cnt As Integer, ByVal cpage As Integer)
        Try
            label1.Text = cnt & " of " & totalCount
            ' The combo index is zero-based, hence cpage - 1. An invalid page throws and is
            ' ignored, after the label has already been updated.
            comboBox1.SelectedIndex = cpage - 1
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SetPage()
        Try
            comboBox1.SelectedIndex = page - 1
        Catch ex As Exception

        End Try

    End Sub
    Public Sub Paginate(ByVal total As Integer)

        Try
            label1.Text = "of " & total
            totalCount = total
            If total > ItemsPerPage Then
                Me.Visible = True
            Else
                Me.Visible = False
            End If
            comboBox1.Items.Clear()
            ' Multiplying by 1D makes the division fractional so that Ceiling rounds up. For
            ' example, 45 items at 20 per page gives 2.25, so there are 3 pages and combo entries
            ' 1 to 3. With 0 items, pages is 0 and the list stays empty.
            pages = Math.Ceiling((total * 1D) / (ItemsPerPage * 1D))
            For p = 1 To pages
                comboBox1.Items.Add(p)
            Next
            ControlBtn()

        Catch ex As Exception

        End Try

    End Sub
    Public Sub ComboBox1KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Convert.ToChar(13) Then
            Try
                Dim p As Integer = CInt(comboBox1.Text)
                ' An out-of-range number only shows a message. Non-numeric text makes CInt throw,
                ' and that exception is ignored.
                If p >= 1 And p <= pages Then
                    page = p
                    GotoPage()
                Else
                    MsgBox("Page entered is out of range. it has to between 1 and " & pages)
                End If

            Catch ex As Exception

            End Try
            ' Marking Enter as handled keeps the keystroke from reaching the combo box.
            e.Handled = True

        End If
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            ' If the character is not a digit and not a control character,
            ' set Handled to True to prevent the character from being
            ' sent to the Control.
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' This event fires only for user selections, so SetPage changing SelectedIndex in code doesn't
    ''' start navigation again.
    ''' </summary>
    Public Sub ComboBox1SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim p As Integer = comboBox1.SelectedIndex + 1
            If p >= 1 And p <= pages Then
                page = p
                GotoPage()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub GotoPage()
        Try
            ControlBtn()

            If myParent Is Nothing Then
                myParent = Me.Parent
            End If
            myParent.Reload(page)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error going to page")
        End Try
    End Sub
    ''' <summary>
    ''' Clamps page into the range 1 to pages, disabling first and previous at the low end and next
    ''' and last at the high end. When pages is 0, page ends at 0, and SetPage's index of -1 clears
    ''' the selection.
    ''' </summary>
    Private Sub ControlBtn()
        If page <= 1 Then
            page = 1
            button1.Enabled = False
            button2.Enabled = False
        Else
            button1.Enabled = True
            button2.Enabled = True
        End If
        If page >= pages Then
            page = pages
            button3.Enabled = False
            button4.Enabled = False
        Else
            button3.Enabled = True
            button4.Enabled = True
        End If
        SetPage()
    End Sub
    Public Sub Button1Click(ByVal sender As Object, ByVal e As System.EventArgs)
        page = 1
        GotoPage()

    End Sub
    Public Sub Button2Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A page below 1 is corrected by ControlBtn inside GotoPage before the reload.
        page -= 1
        GotoPage()

    End Sub
    Public Sub Button4Click(ByVal sender As Object, ByVal e As System.EventArgs)
        page += 1
        GotoPage()

    End Sub

    Public Sub Button3Click(ByVal sender As Object, ByVal e As System.EventArgs)
        page = pages
        GotoPage()

    End Sub

    Public Sub PaginationLoad(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class
End Namespace
