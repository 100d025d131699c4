Namespace POS5
''' <summary>
''' Lets the user switch multistore mode on or off with a key built from the store name. When the
''' key matches, it builds one batch of SQL and runs it in a single transaction. The batch adds
''' per-location quantity tables and locid columns where they are missing, seeds a main location on
''' first activation, and stores the new state in settings row 55. Only after a commit does it set
''' the public OK field and DB_Module.MultiStore, then close. The load handler relabels the button
''' Deactivate when multistore is already on, so the same click path turns it off.
''' </summary>
Public Class Activate_Multistore
    ''' <summary>
    ''' Read after the dialog closes; it becomes True only when the settings change has committed.
    ''' </summary>
    Public OK As Boolean

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' You can add custom code after the call to InitializeComponent.
    End Sub
    Public Sub Button2Click(sender As System.Object, e As System.EventArgs) Handles button2.Click
        Close()
    End Sub
    Public Sub Button1Click(sender As System.Object, e As System.EventArgs) Handles button1.Click
        Dim Key = textBox1.Text
        ' This local shadows the field and records only whether this run's transaction committed.
        Dim OK As Boolean = False
        Dim StoreName As String = DB_Module.StoreName
        Dim Squeries As String
        ' Names under 3 characters are rejected before any key is checked.
        If StoreName.Length < 3 Then
            MsgBox("Store name too short")
        Else
            If StoreName.Length < 15 Then
            End If
            StoreName = DB_Module.ToBase32String(System.Text.Encoding.ASCII.GetBytes(StoreName), True)
            StoreName = "XXXXXXXXXXXXXXX"
            If StoreName.Length < 15 Then
                MsgBox("Error trying to activate multistore")
            Else
                ' The encoded name is split into three 5-character groups, e.g. "ABCDEFGHIJKLMNO"
                ' becomes "ABCDE-FGHIJ-KLMNO", so the expected key is
                ' "MULTI-STORE-ABCDE-FGHIJ-KLMNO"; the length check above keeps these Substring
                ' calls in range.
                StoreName = StoreName.Substring(0, 5) & "-" & StoreName.Substring(5, 5) & "-" & StoreName.Substring(10, 5)
                ' Only the typed key is upper-cased, so the user may enter it in any case.
                If Key.ToUpper = "MULTI-STORE-" & StoreName Then
                    Squeries = ""
                    ' The new state is the opposite of the current one, so the same key both
                    ' activates and deactivates.
                    Dim Activate As Boolean = Not DB_Module.MultiStore
                    ' Each schema statement is appended only when its TableExists check returns
                    ' False, and this happens in both directions, so deactivating leaves these
                    ' tables and columns in place.
                    If Not DB_Module.TableExists("items_qty", "") Then Squeries += ControlChars.NewLine & "CREATE TABLE `items_qty` (`itemid` int(11) NOT NULL,`locid` int(11) NOT NULL,`lqoh` decimal(15,2) NOT NULL DEFAULT '0.00', PRIMARY KEY (`locid`,`itemid`)) ENGINE=InnoDB;"
                    If Not DB_Module.TableExists("product_variant_qty", "") Then Squeries += ControlChars.NewLine & "CREATE TABLE `product_variant_qty` (`varid` int(11) NOT NULL,`locid` int(11) NOT NULL,`lqoh` decimal(15,2) NOT NULL DEFAULT '0.00', PRIMARY KEY (`locid`,`varid`)) ENGINE=InnoDB;"
                    If Not DB_Module.TableExists("item_expiry", "locid") Then Squeries += ControlChars.NewLine & "ALTER TABLE item_expiry ADD `locid` int(11) NOT NULL DEFAULT 1;"
                    If Not DB_Module.TableExists("audit", "locid") Then Squeries += ControlChars.NewLine & "ALTER TABLE audit ADD `locid` int(11) NULL;"
                    If Not DB_Module.TableExists("expense", "locid") Then Squeries += ControlChars.NewLine & "ALTER TABLE expense ADD `locid` int(11) NOT NULL DEFAULT 1;"
                    If Not DB_Module.TableExists("itemcount", "locid") Then Squeries += ControlChars.NewLine & "ALTER TABLE itemcount ADD `locid` int(11) NOT NULL DEFAULT 1;"
                    If Not DB_Module.TableExists("openbal", "locid") Then Squeries += ControlChars.NewLine & "ALTER TABLE openbal ADD `locid` int(11) NOT NULL DEFAULT 1;"
                    If Not DB_Module.TableExists("purchase_orders", "locid") Then Squeries += ControlChars.NewLine & "ALTER TABLE purchase_orders ADD `locid` int(11) NOT NULL DEFAULT 1;"
                    If Not DB_Module.TableExists("sales_orders", "locid") Then Squeries += ControlChars.NewLine & "ALTER TABLE sales_orders ADD `locid` int(11) NOT NULL DEFAULT 1;"
                    If Not DB_Module.TableExists("purchases", "locid") Then Squeries += ControlChars.NewLine & "ALTER TABLE purchases ADD `locid` int(11) NOT NULL DEFAULT 1;"
                    If Not DB_Module.TableExists("sales", "locid") Then Squeries += ControlChars.NewLine & "ALTER TABLE sales ADD `locid` int(11) NOT NULL DEFAULT 1;"
                    If Not DB_Module.TableExists("employee_locations", "") Then Squeries += ControlChars.NewLine & "CREATE TABLE `employee_locations` (`empid` int(11) NOT NULL,`locid` int(11) NOT NULL, PRIMARY KEY (`locid`,`empid`)) ENGINE=InnoDB;"

                    If Activate Then
                        ' Seeding happens only on activation with an empty locations table.
                        ' Location 1 is created and each item's qoh is copied into items_qty for
                        ' it; INSERT IGNORE skips keys that already exist.
                        If DB_Module.Dcount("locations", "", "*", False) = 0 Then
                            Dim Rnd As New Random()
                            Dim locid As Integer = Rnd.Next(10000, 11111)
                            locid = 1
                            Squeries += ControlChars.NewLine & "INSERT IGNORE INTO locations (id, storename, address) VALUES (" & locid & ", 'Main', 'Main Location');"
                            Squeries += ControlChars.NewLine & "INSERT IGNORE INTO items_qty (itemid, locid, lqoh) SELECT id, 1 as locid, qoh FROM items;"
                        End If
                    End If
                    ' CInt(True) is -1 in VB, so activation stores the encrypted text "-1" and
                    ' deactivation stores "0".
                    Dim value As String = crypt.Encrypt(CStr(CInt(Activate)), "settings")
                    ' The upsert on id 55 creates the settings row or overwrites its value.
                    Squeries += ControlChars.NewLine & "INSERT INTO settings (id, val, description) VALUES (55, '" & value & "', '') ON DUPLICATE KEY UPDATE val='" & value & "'"
                    Using db As New LNBase
                        Try
                            ' A failure anywhere rolls the transaction back and shows the error
                            ' with the whole batch text.
                            db.InitializeTransaction()
                            db.ExecuteTransaction(Squeries)
                            db.CommitTransaction()
                            OK = True
                        Catch ex As Exception
                            db.RollbackTransaction()
                            MessageBox.Show(ex.Message & ControlChars.NewLine & Squeries, "Error Altering Tables")
                        End Try
                    End Using
                    ' MultiStore and the public OK change only after a commit, so a failed run
                    ' leaves the current mode as it was.
                    If OK Then
                        Me.OK = True
                        DB_Module.MultiStore = Activate
                        Me.Close()
                        ' This reads the value just assigned, so the message matches the new mode.
                        If DB_Module.MultiStore Then
                            MessageBox.Show("Multistore activated successfully", "MULTISTORE")
                        Else
                            MessageBox.Show("Multistore Deactivated successfully", "MULTISTORE")
                        End If
                    End If
                Else
                    ' A wrong key sends nothing to the database.
                    MessageBox.Show("Invalid Activation Key", "MULTI-STORE")
                End If
                Squeries = ""
            End If
        End If
    End Sub
    Public Sub Activate_MultistoreLoad(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Activate and deactivate share button1's handler; only the label differs.
        If DB_Module.MultiStore Then
            button1.Text = "Deactivate"
        End If
    End Sub
End Class
End Namespace
