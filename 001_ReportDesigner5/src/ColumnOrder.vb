Public Partial Class ColumnOrder
	Public OK As Boolean =False
	Private Table As Hashtable = New Hashtable()
	Public d As Int32
	Public h As Int32
	Dim detail As List(Of Shape) = New List(Of Shape)()
	Dim headers As List(Of Shape) = New List(Of Shape)()
	
	Public Sub New()
		InitializeComponent()
	End Sub
	Public Sub Button2Click(sender As Object, e As EventArgs)
		Close()
	End Sub
	Public Sub ColumnOrderLoad(sender As Object, e As EventArgs)
		' Middle section: 5 sections give (5-1)/2 = 2; 4 give 1.5, which CInt rounds to 2.
		Dim m As Int32 = CInt((_DF.Rpt.sections.Count - 1) / 2)
		d = m
		Dim cnt As Int32 = 0
		For pos As Int32 = 0 To _DF.Rpt.sections(m).Drawings.Count - 1
			If _DF.Rpt.sections(m).Drawings(pos).inTable Then
				Try
					betterDataGridView1.Rows.Add
					betterDataGridView1.Rows(cnt).Cells(1).Value = _DF.Rpt.sections(m).Drawings(pos).Dfield
					betterDataGridView1.Rows(cnt).Cells(1).Tag = New Point(m, pos)
					' Hashtable.Add throws on a repeated position; the error is shown and cnt is
					' not advanced.
					Table.Add(New Point(m, pos), _DF.Rpt.sections(m).Drawings(pos).Partner)
					Dim p As Point = _DF.Rpt.sections(m).Drawings(pos).Partner
					betterDataGridView1.Rows(cnt).Cells(0).Value = _DF.Rpt.sections(p.X).Drawings(p.Y).Txt
					betterDataGridView1.Rows(cnt).Cells(0).Tag = p
					Table.Add(p, _DF.Rpt.sections(p.X).Drawings(p.Y).Partner)
					' h ends as the section of the last partner found.
					h = p.X
					cnt += 1
				Catch ex As Exception
					MessageBox.Show(ex.Message, "Error Reading Columns")
				End Try
			End If
		Next
	End Sub
	
End Class
