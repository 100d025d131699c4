' Edits which security items a chosen role may use, shown as a two-level checklist of securityItem
' rows inside a details control that sits in panel1. On load the role combo is filled, then
' LoadItems builds the list from security_items rows with parent 0 and each one's children. Each
' box is checked from security_template through CheckVal. Changing the role, or an OK in a row's
' dialog, rebuilds the list. Saving replaces all of the role's template rows in one transaction.
Imports MySql.Data.MySqlClient

Namespace POS5
Partial Public Class SecurityTemplate
	''' <summary>
	''' When True, captions show each item's id, rows keep their edit link, and add rows go under
	''' every parent and at the end.
	''' </summary>
	Public RootAccess As Boolean = True
	''' <summary>
	''' One container is reused across loads; LoadItems clears and refills it.
	''' </summary>
	Private details As New SecurityDetail()
	Public Sub New()
		' The Me.InitializeComponent call is required for Windows Forms designer support.
		Me.InitializeComponent()
	End Sub
	Sub Button1Click(sender As Object, e As EventArgs)
		' Stays False unless the commit succeeds, so the success message only follows a commit.
		Dim saved As Boolean = False
		Try
			Dim RoleId As Integer = 0
			RoleId = comboBox1.SelectedValue
			Using MyDB As New LNBase
				Try
					MyDB.InitializeTransaction
					MyDB.ExecuteTransaction( "DELETE FROM security_template WHERE roleid=" & RoleId )
					' Add rows have isItem False and are skipped; every real item gets a row, TRUE
					' or FALSE.
					For Each item As securityItem in details.Controls
						If item.isItem Then
							Dim itemVal As String = "FALSE"
							If item.checkBox1.Checked Then
								itemVal = "TRUE"
							End If
							MyDB.ExecuteTransaction("INSERT INTO security_template (roleid, itemid, itemval) VALUES(" & RoleId & ", " & item.id & ", " & itemVal & ")")
							
						End If
					Next
					
					MyDB.CommitTransaction
					saved = True
					
				catch ex As Exception
					' The delete ran in the same transaction, so rolling back keeps the role's old
					' rows.
					MyDB.RollbackTransaction
					MessageBox.Show(ex.message, "Error Saving Data")
				End Try
			End Using
		Catch ex as Exception
			Msgbox(ex.Message)
		End Try
		If saved Then
			MsgBox("Saved Successfully!")
		End If
	End Sub
	Sub SecurityTemplateLoad(sender As Object, e As EventArgs)
		LoadCombo( comboBox1, "role", "description", "roleid", -1, "", "", "", "")
		' Picks a role first so LoadItems has a SelectedValue to read.
		comboBox1.SelectedIndex = 0
		panel1.Controls.Add(details)
		LoadItems()
		
		Dim dt As New DataTable
		LoadDataTable( dt, "security_items", "itemid < 1000", "", "*")
		
		Dim c As String = ""
		For i As Integer = 0 To dt.Rows.Count-1
			If i>0 Then
				c &= vbNewLine
			End If
			With dt.Rows(i)
				c &= "items.Add(new SecItemsClass(" & .Item(0) & ", """ & .Item(1) & """, " & .Item(2) & "))"
			End With
		Next
		
		
	End Sub
	Sub LoadItems()
		' Hidden while the rows are rebuilt; shown again once details has its final height.
		panel1.Visible = False
		details.Controls.Clear()
		Dim y As Integer = 10
		Dim dt As New DataTable
		LoadDataTable( dt, "security_items", "parent = 0 AND itemid < 1000", "", "*")
		
		Dim si As securityItem
		Dim root As Boolean = False
		' For role value 1, every box is later forced checked and disabled, overriding stored
		' values.
		If comboBox1.SelectedValue = 1 Then
			root = True
		End If
		
		For i As Integer = 0 To dt.Rows.Count-1
			si = New securityItem( , RootAccess)
			If RootAccess Then
				si.checkBox1.Text = dt.Rows(i)(1).ToString & "(" & dt.Rows(i)(0) & ")"
			Else
				si.checkBox1.Text = dt.Rows(i)(1).ToString
			End If
			si.templateForm = Me
			si.id = CInt(dt.Rows(i)(0))
			si.checkBox1.Checked = CheckVal(CInt(comboBox1.SelectedValue), si.id)
			
			If root Then
				si.checkBox1.Checked = True
				si.checkBox1.Enabled = False
			End If
			
			details.Controls.Add(si)
			si.Location = New System.Drawing.Point(10, y)
			' Rows stack with a 3-pixel gap, e.g. 30-pixel rows sit at y 10, 43, 76.
			y = y + si.Height + 3
			
			Dim children As New DataTable
			LoadDataTable( children, "security_items", "parent = " & dt.Rows(i)(0) , "", "*")
			For ii As Integer = 0 To children.Rows.Count-1
				si = New securityItem( , RootAccess)
				If RootAccess Then
					si.checkBox1.Text = children.Rows(ii)(1).ToString & "(" & children.Rows(ii)(0) & ")"
				Else
					si.checkBox1.Text = children.Rows(ii)(1).ToString
				End If
				si.templateForm = Me
				' The parent id lets the row's dialogs work under the right parent.
				si.parentID = CInt(dt.Rows(i)(0))
				si.id = CInt(children.Rows(ii)(0))
				si.checkBox1.Checked = CheckVal(CInt(comboBox1.SelectedValue), si.id)
				
				If root Then
					si.checkBox1.Checked = True
					si.checkBox1.Enabled = False
				End If
				
				details.Controls.Add(si)
				si.Location = New System.Drawing.Point(10, y)
				si.Location = New System.Drawing.Point(50, y)
				With si
					' Indented to x 50 and narrowed by 40, so its right edge lines up with
					' top-level rows at x 10.
					.Width = .Width - 40
				End With
				
				y = y + si.Height + 3
			Next
			If RootAccess Then
				' Add row for creating a child under this parent.
				si = New securityItem(True)
				si.templateForm = me
				si.parentID = CInt(dt.Rows(i)(0))
				
				details.Controls.Add(si)
				si.Location = New System.Drawing.Point(50, y)
				With si
					.Width = .Width - 40
				End With
				y = y + si.Height + 3
			End If
		Next
		If RootAccess Then
			' Add row with parentID 0, for creating a new top-level item.
			si = New securityItem(True)
			si.templateForm = me
			
			details.Controls.Add(si)
			si.Location = New System.Drawing.Point(10, y)
			y += si.Height+3
		End If
		
		
		' details must be as tall as its rows, or panel1's AutoScroll stops short of the last one.
		details.Height = y
		panel1.Visible = True
	End Sub
	Private Function CheckVal( role As Integer, item As Integer) As Boolean
		' Stays False when no row exists or the lookup fails.
		CheckVal = False
		Using MyDB As New LNBase
			Try
				MyDB.SQL = "Select itemval from security_template where roleid = " & role & _
							" AND itemid = " & item & ";"
				MyDB.InitializeCommand
				MyDB.OpenConnection
				MyDB.DataReader = MyDB.Command.ExecuteReader
		        If MyDB.DataReader.HasRows Then
		            MyDB.DataReader.Read()
		            checkval = MyDB.DataReader.Item("itemval")
		        End If
		        MyDB.DataReader.Close()
		        MyDB.CloseConnection
			Catch ex as Exception
					MessageBox.Show( ex.Message, "Error looking up value")
			End Try
		End Using
	End Function
	Sub LinkLabel1LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
		
	End Sub
	
	
	Sub Button2Click(sender As Object, e As EventArgs)
		Close
	End Sub
	''' <summary>
	''' This event fires only on a user's choice, not on the SelectedIndex set during load, so the
	''' list isn't built twice there.
	''' </summary>
	Sub ComboBox1SelectionChangeCommitted(sender As Object, e As EventArgs)
		LoadItems
	End Sub
	
End Class
End Namespace
