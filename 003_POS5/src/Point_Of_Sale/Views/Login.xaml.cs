/*
 * Gates the main window's feature buttons through a login page shown in its frame. The constructor
 * disables all five buttons. Each login button passes a user name and password to
 * MainController.Login, and a non-null user enables Inventory, Employees and Sales from its Allow
 * flags, shows a name and swaps the frame to a Logout page. The fixed-name path also enables
 * Invoices and Settings, while the typed-name path keeps them disabled.
 */
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace Point_Of_Sale.Views
{
    public partial class Login : Page
    {
        /// <summary>
        /// Kept so the click handlers can change the main window's buttons, label and frame.
        /// </summary>
        Main MainWindow;
        public Login(Main MainW)
        {
            InitializeComponent();
            MainWindow = MainW;
            // Every feature starts locked each time a Login page is built, including after logout.
            MainWindow.InventoryButton.IsEnabled = false;
            MainWindow.EmployeesButton.IsEnabled = false;
            MainWindow.SalesButton.IsEnabled = false;
            MainWindow.InvoicesButton.IsEnabled = false;
            MainWindow.SettingsButton.IsEnabled = false;
        }

        private void AdminLogButton_Click(object sender, RoutedEventArgs e)
        {
            //get the wait curser
            Mouse.OverrideCursor = Cursors.Wait;

            // Only the password is typed here, and the user name is fixed.
            var user = MainController.Login("المدير", AdminBox.Password);
            if (user != null)
            {
                MainWindow.InventoryButton.IsEnabled = user.AllowInventory;
                MainWindow.EmployeesButton.IsEnabled = user.AllowStaff;
                MainWindow.SalesButton.IsEnabled = user.AllowSale;
                MainWindow.InvoicesButton.IsEnabled = true;
                MainWindow.SettingsButton.IsEnabled = true;
                MainWindow.LoggedUserLabel.Content = "المدير";
                //get the normal curser
                Mouse.OverrideCursor = Cursors.Arrow;

                MainWindow.MainFrame.Content = new Views.Logout(MainWindow);

            }
            else
            {
                // A null user leaves every button disabled and shows no message. Only the cursor
                // is reset.
                Mouse.OverrideCursor = Cursors.Arrow;
            }
        }

        private void NormalLogButton_Click(object sender, RoutedEventArgs e)
        {
            //get the wait curser
            Mouse.OverrideCursor = Cursors.Wait;

            // Both the name and the password come from the boxes on this page.
            var user = MainController.Login(UserNameBox.Text, UserPasswordBox.Password);
            if (user != null)
            {
                MainWindow.InventoryButton.IsEnabled = user.AllowInventory;
                MainWindow.EmployeesButton.IsEnabled = user.AllowStaff;
                MainWindow.SalesButton.IsEnabled = user.AllowSale;
                MainWindow.InvoicesButton.IsEnabled = false;
                MainWindow.SettingsButton.IsEnabled = false;
                // The label shows the name as typed, not a value read from the returned user.
                MainWindow.LoggedUserLabel.Content = UserNameBox.Text;
                //get the normal curser
                Mouse.OverrideCursor = Cursors.Arrow;

                // Replacing the frame content drops this page. The Logout page keeps the same main
                // window reference.
                MainWindow.MainFrame.Content = new Views.Logout(MainWindow);
            }
            else
            {
                Mouse.OverrideCursor = Cursors.Arrow;
            }
        }
    }
}
