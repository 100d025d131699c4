' Declares Model_Item, holding Item_Up, which takes an Item argument.
Namespace POS5
Module Model_Item

    Sub Item_Up(itm As Item)
    End Sub

End Module
End Namespace
