' Supplies the property grid's drop-down of data fields, read from _DF.Rpt.DataSource each time
' the grid asks. A DataTable yields its bare column names, and a DataSet yields
' "TableName.ColumnName" for every column of every table. A table "Orders" with a column "Id"
' gives "Orders.Id". A data source of Nothing or of any other type gives an empty list. Because
' the list is not exclusive, typed field names are accepted too.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.ComponentModel.Design
Imports Microsoft.VisualBasic
Imports System.Data


Public Class FieldListConverter
    Inherits System.ComponentModel.StringConverter

    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim source As Object
        Dim FieldList As New List(Of String)
        source = _DF.Rpt.DataSource
        If source IsNot Nothing Then
            ' Types are compared for exact equality, so an object whose type derives from
            ' DataTable or DataSet goes to Case Else and lists nothing.
            Select Case source.GetType
                Case GetType(Data.DataTable)
                    ' Columns is reached by late binding on the DataSource property itself, not
                    ' through the typed local.
                    For i As Integer = 0 To _DF.Rpt.DataSource.Columns.Count - 1
                        FieldList.Add(_DF.Rpt.DataSource.Columns(i).ColumnName)
                    Next
                Case GetType(Data.DataSet)
                    Dim myDataset As DataSet = source
                    For k As Integer = 0 To myDataset.Tables.Count - 1
                        For i As Integer = 0 To myDataset.Tables(k).Columns.Count - 1
                            FieldList.Add(myDataset.Tables(k).TableName & "." & myDataset.Tables(k).Columns(i).ColumnName)
                        Next
                    Next
                Case Else
            End Select

        End If
        Return New StandardValuesCollection(FieldList.ToArray)
    End Function

    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function

End Class
