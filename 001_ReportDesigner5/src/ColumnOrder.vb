Public Partial Class ColumnOrder
	Public OK As Boolean =False
	Private Table As Hashtable = New Hashtable()
	Public DetailSecn As Int32
	Public HeaderSecn As Int32
	Dim detail As List(Of Shape) = New List(Of Shape)()
	Dim headers As List(Of Shape) = New List(Of Shape)()
	
	Public Sub New()
		InitializeComponent()
	End Sub
	Public Sub Button2Click(sender As Object, e As EventArgs)
		Close()
	End Sub
	''' <summary>
	''' OK: lays the table columns out again from the left-most one, in the order of the rows, each
	''' header moving with its data field.
	''' </summary>
	Public Sub Button1Click(sender As Object, e As EventArgs)
		Dim x As Integer = Integer.MaxValue
		For r As Int32 = 0 To betterDataGridView1.Rows.Count - 1
			Dim dp As Point = betterDataGridView1.Rows(r).Cells(1).Tag
			x = Math.Min(x, _DF.Rpt.sections(dp.X).Drawings(dp.Y).Rec.X)
		Next
		_DF.Store()
		For r As Int32 = 0 To betterDataGridView1.Rows.Count - 1
			Dim dp As Point = betterDataGridView1.Rows(r).Cells(1).Tag
			Dim hp As Point = betterDataGridView1.Rows(r).Cells(0).Tag
			Dim dShape As Shape = _DF.Rpt.sections(dp.X).Drawings(dp.Y)
			Dim hShape As Shape = _DF.Rpt.sections(hp.X).Drawings(hp.Y)
			hShape.Rec.X = x + hShape.Rec.X - dShape.Rec.X
			dShape.Rec.X = x
			x += dShape.Rec.Width
		Next
		OK = True
		_DF.DrawBoard.Invalidate()
		Close()
	End Sub
	Public Sub ColumnOrderLoad(sender As Object, e As EventArgs)
		' Middle section: 5 sections give (5-1)/2 = 2; 4 give 1.5, which CInt rounds to 2.
		Dim detailIdx As Int32 = CInt((_DF.Rpt.sections.Count - 1) / 2)
		DetailSecn = detailIdx
		Dim row As Int32 = 0
		For pos As Int32 = 0 To _DF.Rpt.sections(detailIdx).Drawings.Count - 1
			If _DF.Rpt.sections(detailIdx).Drawings(pos).inTable Then
				Try
					betterDataGridView1.Rows.Add
					betterDataGridView1.Rows(row).Cells(1).Value = _DF.Rpt.sections(detailIdx).Drawings(pos).Dfield
					betterDataGridView1.Rows(row).Cells(1).Tag = New Point(detailIdx, pos)
					' Hashtable.Add throws on a repeated position; the error is shown, the row
					' just added is removed and row is not advanced.
					Table.Add(New Point(detailIdx, pos), _DF.Rpt.sections(detailIdx).Drawings(pos).Partner)
					Dim p As Point = _DF.Rpt.sections(detailIdx).Drawings(pos).Partner
					betterDataGridView1.Rows(row).Cells(0).Value = _DF.Rpt.sections(p.X).Drawings(p.Y).Txt
					betterDataGridView1.Rows(row).Cells(0).Tag = p
					Table.Add(p, _DF.Rpt.sections(p.X).Drawings(p.Y).Partner)
					' HeaderSecn ends as the section of the last partner found.
					HeaderSecn = p.X
					row += 1
				Catch ex As Exception
					If betterDataGridView1.Rows.Count > row Then betterDataGridView1.Rows.RemoveAt(row)
					MessageBox.Show(ex.Message, "Error Reading Columns")
				End Try
			End If
		Next
	End Sub
	
End Class
