Imports System.Windows.Forms
Imports POS5

''' <summary>
''' settings.SetSettings removes its pages by name; with the licence expired only the licence page
''' (tabPage6) may stay. In the "db" collection because it sets DB_Module's session globals.
''' </summary>
<Collection("db")>
Public Class SettingsFormTests

    Private Shared Function PageNames(s As settings) As String
        Dim names As New List(Of String)
        For Each p As TabPage In s.dotNetBarTabcontrol1.TabPages
            names.Add(p.Name)
        Next
        Return String.Join(",", names)
    End Function

    <Fact>
    Public Sub SetSettingsKeepsPagesByPermissionAndOnlyTheLicencePageWhenExpired()
        Dim role = Emprole, ms = MultiStore, mf = mForm
        Try
            Emprole = 1
            MultiStore = False
            mForm = New MainForm()
            Dim s As New settings()
            s.SetSettings()
            ' Role 1 keeps every page; the store-locations page goes without multistore.
            Assert.Equal("tabPage1,tabPage2,tabPage3,tabPage4,tabPage5,tabPage6,tabPage7,tabPage8,tabPage9,tabPage11", PageNames(s))

            mForm.LicExpired = True
            s = New settings()
            s.SetSettings()
            Assert.Equal("tabPage6", PageNames(s))
        Finally
            Emprole = role
            MultiStore = ms
            mForm = mf
        End Try
    End Sub

End Class
