' Declares Model_Guild, holding Guild_Up, which takes a Guild argument.
Namespace POS5
Module Model_Guild

    Sub Guild_Up(gd As Guild)

    End Sub

End Module
End Namespace
