' Hosts four docked sales views in one container and shows one at a time. Switch records the
' requested page number, makes the matching view visible and loads its data. It then calls
' ShowMenu, which hides the toolbar button leading to the page already shown. The toolbar panel
' expands when button2 is clicked and collapses on a second click or once the timer has counted
' enough ticks. On the single-sale page, detaching the holder from its parent hides the sale
' view's control, and reattaching it re-enables the sale view's timer.
Namespace POS5
Public Partial Class SalesHolder
	Public _sale As New sale 
	Public _held As New HeldSales
	Public _allsale As New All_Sales
    Public _MoveOut As New MoveOut(True)
    ''' <summary>
    ''' Ticks counted since the toolbar last opened; set to zero on each opening and on each timed
    ''' collapse.
    ''' </summary>
    Private opencount As Integer = 0
    ''' <summary>
    ''' Page last passed to Switch, read by ShowMenu and the parent-change handler. It starts at 1
    ''' to match the sale view, the only view the constructor leaves visible.
    ''' </summary>
    Private currentPage As Integer = 1
    Private isMove As Boolean = False

	Public Sub New()
		
		'
		' The InitializeComponent() call is required for Windows Forms designer support.
		'
		InitializeComponent()
        ' Mono's flow panel ignores RightToLeft: its flow direction sets the buttons at the right as .NET does.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then flowLayoutPanel1.FlowDirection = FlowDirection.RightToLeft
		'
        _allsale.Visible = False
        ' Each view fills the whole holder and gets a reference back to it through menuPage. _sale
        ' is shown first because it is the only view not set invisible, even though _MoveOut is
        ' brought to the front after it.
        Me.Controls.Add(_allsale)
        _allsale.menuPage = Me
        _allsale.Dock = DockStyle.Fill
        _allsale.BringToFront()

        _held.Visible = False
		Me.Controls.Add(_held)
		_held.menuPage = Me
		_held.Dock = DockStyle.Fill
		_held.BringToFront()

        Me.Controls.Add(_sale)
        _sale.menuPage = Me
        _sale.Dock = DockStyle.Fill
        _sale.BringToFront()
        ' The same three controls are registered with both _sale and _MoveOut.
        _sale.SetHideOnClick(label1)
        _sale.SetHideOnClick(panel1)
        _sale.SetHideOnClick(Me)

        _MoveOut.Visible = False
        Me.Controls.Add(_MoveOut)
        _MoveOut.menuPage = Me
        _MoveOut.Dock = DockStyle.Fill
        _MoveOut.BringToFront()
        _MoveOut.SetHideOnClick(label1)
        _MoveOut.SetHideOnClick(panel1)
        _MoveOut.SetHideOnClick(Me)
    End Sub

    ''' <summary>
    ''' With hidebtn set, all three navigation buttons are hidden and the page check is skipped.
    ''' Otherwise button1 and button3 reappear, button4 follows SecurityVal(28), and the button for
    ''' the current page is hidden: page 2 hides button3, page 3 hides button1, and page 5 hides
    ''' button4. For example, after Switch(5) button4 stays hidden even when SecurityVal(28) is
    ''' true.
    ''' </summary>
    Public Sub ShowMenu(Optional hidebtn As Boolean = False)

        If hidebtn Then
            button1.Visible = False
            button3.Visible = False
            button4.Visible = False
            Return
        Else
            button1.Visible = True
            button3.Visible = True
            button4.Visible = SecurityVal(28)
            Select Case currentPage
                Case 2
                    button3.Visible = False
                Case 3
                    button1.Visible = False
                 Case 5
                    button4.Visible = False
            End Select

        End If
    End Sub

    Sub SalesHolderLoad(sender As Object, e As EventArgs)
        panel1.Height = 41
        ' One Try covers all four files, so a failure on any file leaves that button and the ones
        ' after it without an icon, and the error is dropped.
        Try
            button1.Image = New Bitmap(Image.FromFile("icons/main/12.png"), 30, 30)
            button3.Image = New Bitmap(Image.FromFile("icons/main/122.png"), 30, 30)
            button2.Image = New Bitmap(Image.FromFile("icons/more.png"), 30, 30)
            button4.Image = New Bitmap(Image.FromFile("icons/goods-out.png"), 30, 30)
        Catch ex As Exception
        End Try
        button1.FlatAppearance.BorderSize = 0
        button3.FlatAppearance.BorderSize = 0
        button2.Text = ""
        button2.FlatAppearance.BorderSize = 0
        button4.FlatAppearance.BorderSize = 0
        panel1.Height = 41
    End Sub


	
	 Public Sub Button2Click(sender As Object, e As EventArgs)
         ' A height of 41 is collapsed and 74 is expanded, and any height under 48 counts as
         ' collapsed. A click at 41 opens the panel to 74 and restarts the count at zero, while a
         ' click at 74 closes it and stops the timer.
         If panel1.Height < 48 Then
             panel1.Height = 74
             opencount = 0
             timer1.Enabled = True
         Else
             panel1.Height = 41
             timer1.Enabled = False
         End If
	 End Sub

     Public Sub Switch(ByVal page As Integer, Optional ByVal id As Integer = -1, Optional ByVal move As Boolean = False)
         ' Set before the views change because ShowMenu and the parent-change handler read currentPage.
         ' Page 6 or an unknown page keeps the current view but still updates currentPage.
         currentPage = page
         isMove = move
         Select Case page
             Case 1 'single sale
                 _allsale.Visible = False
                 _held.Visible = False
                 _MoveOut.Visible = False
                 _sale.Visible = True
                 label1.Text = "Sales"

                 ' Only a positive id loads a record, so the default of -1 leaves the sale view's
                 ' current content.
                 If id > 0 Then
                     _sale.LoadRec(id)
                 End If
             Case 2 'all sales
                 _held.Visible = False
                 _sale.Visible = False
                 _MoveOut.Visible = False
                 _allsale.Visible = True
                 label1.Text = "Sale Lines"
                 _allsale.LoadSales()
             Case 3 'sales, / order /if move = true then inventory moveout else sale
                 ' Both branches show the held view; move only picks the label and the second
                 ' LoadSales argument.
                 If move Then
                     _allsale.Visible = False
                     _sale.Visible = False
                     _MoveOut.Visible = False
                     _held.Visible = True
                     label1.Text = "Inventory-Out List"
                     _held.LoadSales(False, True)
                 Else
                     _allsale.Visible = False
                     _sale.Visible = False
                     _MoveOut.Visible = False
                     _held.Visible = True
                     label1.Text = "Sales Receipts"
                     _held.LoadSales(False, False)
                 End If
             Case 4 'orders
                 _allsale.Visible = False
                 _sale.Visible = False
                 _held.Visible = True
                 _MoveOut.Visible = False
                 label1.Text = "Held Sales"
                 ' Held sales pass True as the first LoadSales argument, unlike both page-3 lists.
                 _held.LoadSales(True, False)
             Case 5
                 _allsale.Visible = False
                 _sale.Visible = False
                 _held.Visible = False
                 _MoveOut.Visible = True
                 ' LoadStores runs on every switch to page 5, before any record is loaded.
                 _MoveOut.LoadStores()
                 label1.Text = "Item Movement"
                 If id > 0 Then
                     _MoveOut.LoadRec(id, False)
                 End If
             Case 6
         End Select
         'show/hide menu commands
         ShowMenu(False)
     End Sub

     ''' <summary>
     ''' Each navigation button opens its page with no id and move off; ShowMenu then hides the
     ''' button for the page just shown.
     ''' </summary>
     Sub Button1Click(sender As Object, e As EventArgs)
         Switch(3, -1, False)
     End Sub


     Sub Timer1Tick(sender As Object, e As EventArgs)
         ' Runs once a second while the toolbar is open. Each opening starts the count at 0, so it
         ' collapses on the seventh tick.
         If opencount > 5 Then
             timer1.Enabled = False
             panel1.Height = 41
             opencount = 0

         End If
         opencount += 1
     End Sub

     Sub Button3Click(sender As Object, e As EventArgs)
         Switch(2, -1, False)
     End Sub

    Sub SalesHolderVisibleChanged(sender As Object, e As EventArgs)

         
    End Sub

    Sub SalesHolderParentChanged(sender As Object, e As EventArgs)
        ' A parent of Nothing means the holder was removed from its container. Only the
        ' single-sale page reacts, by hiding the sale view's control or re-enabling its timerx
        ' when the holder is attached again.
        If Parent Is Nothing Then
            If currentPage = 1 Then
                _sale.HideCtrl()
            End If
        Else

            If currentPage = 1 Then
                _sale.timerx.Enabled = True
            End If
        End If

    End Sub

     Sub Button4Click(sender As Object, e As EventArgs)
         Switch(5, -1, False)
     End Sub
     
	 
End Class
End Namespace
