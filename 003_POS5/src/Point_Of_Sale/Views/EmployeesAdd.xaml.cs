/*
 * Form for creating an employee account. The add button first checks that the full name, user name
 * and password are all non-blank. It then builds a new User from the text boxes and the three
 * permission check boxes, adds it to the shared controller's context and saves. It refreshes the
 * employee grid and closes. If any required field is blank, only a message is shown and nothing is
 * saved.
 */
using System.Windows;
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for EmployeesAdd.xaml
    /// </summary>
    public partial class EmployeesAdd : Window
    {
        private EmployeesController Controller;
        public EmployeesAdd(EmployeesController cont)
        {
            InitializeComponent();
            Controller = cont;
        }

        private void AddButton_Click(object sender, RoutedEventArgs e)
        {
            // Whitespace-only input counts as missing, so "  " in any of the three fields blocks
            // the add.
            if(!string.IsNullOrWhiteSpace(EmployeeFullName.Text)&& !string.IsNullOrWhiteSpace(EmployeeUserName.Text)&& !string.IsNullOrWhiteSpace(EmployeePassword.Text))
            {
                AddEmployee();
            }
            else MessageBox.Show(" قم بادخال جميع البيانات المطلوبة ");
        }
        private void AddEmployee()
        {
            User NewEmployee = new User();
            NewEmployee.FullName = EmployeeFullName.Text;
            NewEmployee.UserName = EmployeeUserName.Text;
            NewEmployee.Password = EmployeePassword.Text;
            // Each check box maps directly to one permission flag on the new account.
            NewEmployee.AllowInventory= AllowInventoryBox.IsChecked.Value;
            NewEmployee.AllowStaff= AllowStaffBox.IsChecked.Value ;
            NewEmployee.AllowSale= AllowSaleBox.IsChecked.Value;
            Controller._Context.Users.Add(NewEmployee);
            Controller._Context.SaveChanges();
            // RefreshAll runs only after SaveChanges, so the grid lists the new row as stored.
            Controller.RefreshAll();
            Close();
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }
    }
}
