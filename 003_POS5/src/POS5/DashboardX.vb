Namespace POS5
''' <summary>
''' The dashboard page for employees without the reports permission (SecurityVal(11)): the same
''' page as dashboard, without the day's figures.
''' </summary>
Public Class DashboardX
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    Public Sub SetSettings()
        label2.Text = StoreName & "   " & Format(myTime, "dddd d MMMM yyyy")
        label3.Text = "Welcome, " & EmpName
    End Sub
End Class
End Namespace
