/*
 * Confirmation window that deletes either one employee or one inventory item, but only after the
 * logged-in user re-enters their own password. Each constructor fills in just one of the two
 * targets, and AcceptButton_Click picks its branch by whichever target is non-null. Both branches
 * look up the logged-in user's record by the name held in MainController.LoggedUser and compare
 * its stored password with the typed one. On a match, the row is removed through the matching
 * controller's context, saved, and the owning grid is refreshed before the window closes.
 */
using System.Windows;
using System.Windows.Controls;
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System.Linq;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for Delete.xaml
    /// </summary>
    public partial class Delete : Window
    {
        private EmployeesController Controller;
        private InventoryController InvController;
        /// <summary>
        /// Set only by a constructor; exactly one of Employee and Inventory is non-null, and that
        /// decides which delete runs.
        /// </summary>
        private readonly User Employee= null;
        private readonly Inventory Inventory= null;
        public Delete(string Message,EmployeesController controller,User user)
        {
            InitializeComponent();
            MessageBlock.Text = Message;
            Controller = controller;
            Employee = user;
        }
        public Delete(string Message, InventoryController controller,Inventory Inv)
        {
            InitializeComponent();
            MessageBlock.Text = Message;
            InvController = controller;
            Inventory = Inv;
        }

        private void AcceptButton_Click(object sender, RoutedEventArgs e)
        {
            if(Employee!=null)
            {
                User LoggedUser = Controller._Context.Users.SingleOrDefault(c => c.UserName.Equals(MainController.LoggedUser));
                // The comparison is exact and case-sensitive, against the logged-in user's
                // password, not the password of the employee being deleted.
                if (LoggedUser.Password.Equals(PasswordBox.Password))
                {
                    // The employee's log rows are loaded first, so that removing the employee
                    // unlinks them (UserName is an optional link with no cascade).
                    Controller._Context.InventoryLogs.Where(l => l.UserName == Employee.UserName).ToList();
                    Controller._Context.Users.Remove(Employee);
                    Controller._Context.SaveChanges();
                    Controller.RefreshAll();
                    // Employee is still the in-memory object after SaveChanges, so its UserName
                    // remains readable for the message.
                    MessageBox.Show("تم حدف الموظف " + Employee.UserName);
                    Close();
                }
                else MessageBox.Show("كلمة السر غير صحيحة");
            }
            else if(Inventory!=null)
            { 
                User LoggedUser = InvController._Context.Users.SingleOrDefault(c => c.UserName.Equals(MainController.LoggedUser));
                if (LoggedUser.Password.Equals(PasswordBox.Password))
                {
                    InvController.RemoveItem(Inventory);
                    // Nothing reaches the database until SaveChanges runs on the shared context;
                    // RefreshAll comes after it so the grid reloads the committed state.
                    InvController._Context.SaveChanges();
                    InvController.RefreshAll();
                    MessageBox.Show("تم حدف الصنف " + Inventory.ItemName);
                    Close();
                }
                else MessageBox.Show("كلمة السر غير صحيحة");
            }
        }

        private void CancelButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }
    }
}
