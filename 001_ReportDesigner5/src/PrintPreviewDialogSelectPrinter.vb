Imports System.Drawing.Printing

''' <summary>
''' Print preview that, when SelectPrinter is set, asks for the printer (PrintDialog) before its Print
''' button prints the document.
''' </summary>
Public Class PrintPreviewDialogSelectPrinter
    Inherits PrintPreviewDialog
    Public SelectPrinter As Boolean = False

    Public Sub New()
        Dim ts As ToolStrip = Nothing
        For Each c As Control In Controls
            If TypeOf c Is ToolStrip Then ts = c
            ' Mono's dialog has a ToolBar instead, whose first (Print) button does not print.
            If TypeOf c Is ToolBar Then AddHandler CType(c, ToolBar).ButtonClick, AddressOf ToolBarClick
        Next
        If ts IsNot Nothing AndAlso ts.Items.Count > 0 Then
            ' The first tool button is the print button; it is replaced by one that can ask for a printer.
            Dim old As ToolStripItem = ts.Items(0)
            Dim b As New ToolStripButton(old.Text, old.Image, AddressOf PrintClick)
            b.DisplayStyle = old.DisplayStyle
            b.ToolTipText = old.ToolTipText
            old.Visible = False
            ts.Items.Insert(0, b)
        End If
    End Sub

    Private Sub ToolBarClick(sender As Object, e As ToolBarButtonClickEventArgs)
        If e.Button Is CType(sender, ToolBar).Buttons(0) Then PrintClick(sender, e)
    End Sub

    Private Sub PrintClick(sender As Object, e As EventArgs)
        If Document Is Nothing Then Return
        Try
            If SelectPrinter Then
                Using pd As New PrintDialog
                    pd.Document = Document
                    pd.UseEXDialog = True
                    If pd.ShowDialog(Me) <> DialogResult.OK Then Return
                End Using
            End If
            ' Mono's preview leaves its preview controller on the document, which would print to the preview.
            If Document.PrintController.IsPreview Then Document.PrintController = New StandardPrintController
            Document.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Printing")
        End Try
    End Sub
End Class
