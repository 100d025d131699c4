Namespace POS5
' The sync log: the entries of OnlineObj.ErrorLog, newest first; the selected entry's details below.
Public Class OnlineErrorViewer
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub OnlineErrorViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadLog()
    End Sub

    Sub LoadLog()
        listView1.Items.Clear()
        textBox1.Text = ""
        If OnlineObj Is Nothing Then Return
        ' The sync thread adds entries while this copy is taken.
        Dim entries As OnlineError() = OnlineObj.ErrorLog.ToArray()
        For i As Integer = entries.Length - 1 To 0 Step -1
            Dim er As OnlineError = entries(i)
            If er Is Nothing Then Continue For
            Dim it As New ListViewItem(Format(er.time, "HH:mm:ss"))
            it.SubItems.Add(er.cat)
            it.SubItems.Add(er.msg)
            it.Tag = er
            listView1.Items.Add(it)
        Next
    End Sub

    Private Sub listView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listView1.SelectedIndexChanged
        If listView1.SelectedItems.Count = 0 Then Return
        Dim er As OnlineError = listView1.SelectedItems(0).Tag
        textBox1.Text = er.msg & vbCrLf & er.trace
    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        LoadLog()
    End Sub

    Private Sub button2_Click(sender As Object, e As EventArgs) Handles button2.Click
        Me.Close()
    End Sub
End Class
End Namespace
