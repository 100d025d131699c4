' Supplies the property grid's drop-down for shape links. It lists the ShapeCode of every drawing
' in every section of _DF.Rpt, sorted, and rebuilds the list on each request. Because the list is
' not exclusive, text that matches no shape code is still accepted.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.ComponentModel.Design
Imports Microsoft.VisualBasic


Public Class FieldLinkConverter
    Inherits System.ComponentModel.StringConverter

    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim myList As New List(Of String)
        For i As Integer = 0 To _DF.Rpt.sections.Count - 1
            For j As Integer = 0 To _DF.Rpt.sections(i).Drawings.Count - 1
                myList.Add(_DF.Rpt.sections(i).Drawings(j).ShapeCode)
            Next
        Next
        ' Codes are sorted but not de-duplicated, so two shapes that share a code both appear.
        myList.Sort()
        Return New StandardValuesCollection(myList.ToArray)
    End Function

    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function

End Class
