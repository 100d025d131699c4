' Edits translated phrases. Phrases of language 1 fill grid column 1, and phrases of the language
' picked in comboBox1 fill column 2. SavetoDB writes both back to app_lang_detail in a single
' transaction. The langID field is the shared state: the combo sets it, and both ReadFromDB and
' SavetoDB branch on whether it is 1 or higher. SaveToXML and ReadLanguages copy the grid to and
' from langs.xml, keeping their table in the dt field.
Imports System.Xml

Namespace POS5
Public Partial Class Language_Editor
	''' <summary>
	''' Only the XML routines assign this field; ReadFromDB declares its own local dt, which hides
	''' it.
	''' </summary>
	Dim dt As DataTable
    Dim langID As Integer = 1
    Sub New()
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()
	End Sub

    Sub Language_EditorLoad(ByVal sender As Object, ByVal e As EventArgs)
        DB_Module.LoadCombo(comboBox1, "app_lang", "lang", "id", -1, "", "", "", "")
        ' Selecting 1 matches the initial langID, so the first ReadFromDB call shows only the base
        ' column.
        comboBox1.SelectedValue = 1

        ReadFromDB()
    End Sub

    Public Sub ReadFromDB()
        ' With langID 1 the third column is hidden. Otherwise it takes the language name from the
        ' combo text, with right alignment for language 2 and left alignment for the rest.
        If langID = 1 Then
            dataGridView1.Columns(2).Visible = False
        Else
            dataGridView1.Columns(2).Visible = True
            dataGridView1.Columns(2).HeaderText = comboBox1.Text
            If langID = 2 Then
                dataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Else
                dataGridView1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End If

        End If
        Dim dt As New DataTable
        Using Conn As New LNBase
            Try
                If langID = 1 Then
                    Conn.SQL = "SELECT xid, det as en FROM app_lang INNER JOIN app_lang_detail ON (id=langid) WHERE id = 1 GROUP BY xid ORDER BY xid"

                Else
                    ' Turns rows into columns: grouping by xid with GROUP_CONCAT over a CASE keeps
                    ' each phrase on one row, with the id 1 text in en and the langID text in en2.
                    ' For example, xid 5 with rows (1,'Save') and (3,'X') gives 5,'Save','X'. A
                    ' phrase with no translation gets NULL in en2.
                    Conn.SQL = "SELECT xid, GROUP_CONCAT((CASE id WHEN 1 THEN det ELSE NULL END)) as en, GROUP_CONCAT((CASE id WHEN " & langID & " THEN det ELSE NULL END)) as en2 FROM app_lang INNER JOIN app_lang_detail ON (id=langid) WHERE id = 1 or id = " & langID & " GROUP BY xid ORDER BY xid;"
                End If
                dt.Rows.Clear()
                dt.Columns.Clear()
                ' If the query fails, the message is shown and dt stays empty, so the grid below
                ' ends up cleared.
                Conn.FillDataTable(dt)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error reading Languages")
            End Try
        End Using

        dataGridView1.SuspendLayout()
        dataGridView1.Rows.Clear()
        For i As Integer = 0 To dt.Rows.Count - 1
            dataGridView1.Rows.Add()
            dataGridView1.Rows(i).Cells(0).Value = dt.Rows(i).Item(0)
            dataGridView1.Rows(i).Cells(1).Value = dt.Rows(i).Item(1)
            ' Only the two-language query returns a third column, so reading Item(2) must stay
            ' behind this check.
            If langID > 1 Then
                dataGridView1.Rows(i).Cells(2).Value = dt.Rows(i).Item(2)

            End If

        Next
        dataGridView1.ResumeLayout()
    End Sub

	Sub Button2Click(ByVal sender As Object, ByVal e As EventArgs)
        SavetoDB()
	End Sub

    Sub SavetoDB()
        Dim success As Boolean = False
        Dim phraseId As Integer = 0

        Using cmnd As New LNBase
            Try
                cmnd.InitializeTransaction()
                For i As Integer = 0 To dataGridView1.Rows.Count - 1
                    ' A row whose base text is empty is skipped completely, and its translation
                    ' cell is not saved either.
                    If dataGridView1.Rows(i).Cells(1).Value IsNot Nothing AndAlso dataGridView1.Rows(i).Cells(1).Value.ToString <> "" Then
                        cmnd.Command.CommandText = "INSERT INTO app_lang_detail (xid, langid, det) VALUES (@1, @2, @3) ON DUPLICATE KEY UPDATE det = @3;"

                        Dim tmpStr As String = ""
                        ' The phrase id comes from column 0 through Val. A blank id takes the
                        ' previous row's id plus one: a blank row after xid 7 gets 8, and a blank
                        ' first row gets 1.
                        If dataGridView1.Rows(i).Cells(0).Value IsNot Nothing AndAlso dataGridView1.Rows(i).Cells(0).Value.ToString <> "" Then
                            tmpStr = dataGridView1.Rows(i).Cells(0).Value.ToString
                            phraseId = Val(tmpStr)
                        Else
                            phraseId += 1
                        End If
                        cmnd.AddParameter("@1", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, phraseId)
                        ' The base text is always stored under langid 1. ON DUPLICATE KEY UPDATE
                        ' makes the statement overwrite det when the key already exists, instead
                        ' of failing.
                        cmnd.AddParameter("@2", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, 1)
                        tmpStr = ""
                        If dataGridView1.Rows(i).Cells(1).Value IsNot Nothing AndAlso dataGridView1.Rows(i).Cells(1).Value.ToString <> "" Then
                            tmpStr = dataGridView1.Rows(i).Cells(1).Value.ToString
                        End If
                        cmnd.AddParameter("@3", MySql.Data.MySqlClient.MySqlDbType.VarChar, 225, tmpStr)
                        cmnd.AddParameter("@4", MySql.Data.MySqlClient.MySqlDbType.VarChar, 225, tmpStr)
                        cmnd.Command.ExecuteNonQuery()
                        ' The parameters are cleared so that the next statement can add the same
                        ' names again on the shared command.
                        cmnd.Command.Parameters.Clear()

                        ' The translation is saved under the same phrase id. An empty translation
                        ' cell is stored as an empty string.
                        If langID > 1 Then
                            cmnd.Command.CommandText = "INSERT INTO app_lang_detail (xid, langid, det) VALUES (@1, @2, @3) ON DUPLICATE KEY UPDATE det = @3;"
                            cmnd.AddParameter("@1", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, phraseId)
                            cmnd.AddParameter("@2", MySql.Data.MySqlClient.MySqlDbType.Int16, 10, langID)
                            tmpStr = ""
                            If dataGridView1.Rows(i).Cells(2).Value IsNot Nothing AndAlso dataGridView1.Rows(i).Cells(2).Value.ToString <> "" Then
                                tmpStr = dataGridView1.Rows(i).Cells(2).Value.ToString
                            End If
                            cmnd.AddParameter("@3", MySql.Data.MySqlClient.MySqlDbType.VarChar, 225, tmpStr)
                            cmnd.AddParameter("@4", MySql.Data.MySqlClient.MySqlDbType.VarChar, 225, tmpStr)
                            cmnd.Command.ExecuteNonQuery()
                            cmnd.Command.Parameters.Clear()
                        End If

                    End If
                Next
                ' The commit comes only after every row has been written, and any exception rolls
                ' back the whole batch. Either all rows are saved or none are.
                cmnd.CommitTransaction()
                success = True
            Catch ex As Exception
                cmnd.RollbackTransaction()
                MsgBox(ex.Message)
            End Try

        End Using

        If success Then
            MessageBox.Show("Data Saved")
        End If
    End Sub

    ''' <summary>
    ''' Builds a table with an Int32 id column plus one string column per grid column from index 1
    ''' on, named by each column's ToolTipText. It copies every cell and writes langs.xml in the
    ''' working directory, with the table named product.
    ''' </summary>
    Sub SaveToXML()

        Try
            Dim ds As New DataSet()
            dt = New DataTable
            dt.Columns.Add(New DataColumn("id", Type.GetType("System.Int32")))

            For j As Integer = 1 To dataGridView1.Columns.Count - 1
                dt.Columns.Add(New DataColumn(dataGridView1.Columns(j).ToolTipText, Type.GetType("System.String")))
            Next

            For i As Integer = 0 To dataGridView1.Rows.Count - 1
                dt.Rows.Add()
                For j As Integer = 0 To dataGridView1.Columns.Count - 1
                    ' Any cell that cannot be stored is skipped, leaving that field empty. For
                    ' example, a non-numeric id cannot go into the Int32 column.
                    Try
                        dt.Rows(i)(j) = dataGridView1.Rows(i).Cells(j).Value
                    Catch ex As Exception

                    End Try
                Next

            Next

            ds.Tables.Add(dt)
            ds.Tables(0).TableName = "product"
            ds.WriteXml("langs.xml")

            MsgBox("Done")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error saving data")
        End Try


    End Sub
    ''' <summary>
    ''' Loads the first table in langs.xml. It adds grid columns when the file has more columns than
    ''' the grid, renames headers from the file's column names, and appends the file's rows after
    ''' any rows already in the grid.
    ''' </summary>
    Sub ReadLanguages()
        Dim xmlFile As XmlReader
        Dim ds As DataSet
        Dim col As DataGridViewColumn
        Try
            xmlFile = XmlReader.Create("langs.xml", New XmlReaderSettings())
            ds = New DataSet()
            ds.ReadXml(xmlFile)
            If ds.Tables.Count > 0 Then
                dt = ds.Tables(0)

                If dt.Columns.Count > 0 Then
                    For j As Integer = 0 To dt.Columns.Count - 1
                        If j > dataGridView1.Columns.Count - 1 Then
                            col = New DataGridViewColumn()
                            dataGridView1.Columns.Add(col)
                        Else
                            col = dataGridView1.Columns(j)
                        End If
                        col.HeaderText = dt.Columns(j).ColumnName
                    Next
                End If
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim r As Integer = dataGridView1.Rows.Add()
                    For j As Integer = 0 To dt.Columns.Count - 1
                        dataGridView1.Rows(r).Cells(j).Value = dt.Rows(i)(j)
                    Next
                Next

            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, "Language file problem")

        Finally
            ' xmlFile is Nothing if Create threw, so the check avoids a second exception here.
            If xmlFile IsNot Nothing Then xmlFile.Close()
        End Try
    End Sub
	Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs)
		Me.Close
	End Sub
	
	Sub ComboBox1SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs)
        ' The selected value from the app_lang id column becomes the new langID, and the grid is
        ' reloaded with that language in column 2.
        langID = comboBox1.SelectedValue
        ReadFromDB()
	End Sub
End Class
End Namespace
