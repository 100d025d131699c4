Namespace POS5
' Holds the variant records that Select_Variant reads.
Public Class variants
    ''' <summary>
    ''' A variant (var_id, var_name) or one of its values (val_id, value); Values holds a variant's values.
    ''' </summary>
    Public Class VariantClass
        Public ID As Integer
        Public Name As String
        Public Values As List(Of VariantClass)
    End Class
End Class
End Namespace
