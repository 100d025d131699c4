/*
 * Edit form for an existing employee. LoadEditForm copies the passed User's fields and permission
 * flags into the controls. Saving copies them back onto that same object and calls SaveChanges on
 * the controller's context, with no Add or Attach call. The edits are therefore written only if
 * this object is tracked by that context. Closing without saving leaves the User untouched,
 * because the object is only changed inside SaveEditForm.
 */
using System.Windows;
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for EmployeesEdit.xaml
    /// </summary>
    public partial class EmployeesEdit : Window
    {
        public EmployeesController Controller;
        public User Employee;
        public EmployeesEdit(User Emp,EmployeesController EController)
        {
            InitializeComponent();
            Controller = EController;
            Employee = Emp;
            // Must follow InitializeComponent, since it writes into the form's controls.
            LoadEditForm();
        }

        private void LoadEditForm()
        {
            EmployeeFullName.Text = Employee.FullName;
            EmployeeUserName.Text = Employee.UserName;
            EmployeePassword.Text = Employee.Password;
            AllowInventoryBox.IsChecked = Employee.AllowInventory;
            AllowStaffBox.IsChecked = Employee.AllowStaff;
            AllowSaleBox.IsChecked = Employee.AllowSale;

        }
        private void SaveEditForm()
        {
            // Fields are written onto the shared entity only after validation has passed, so a
            // rejected save changes nothing.
            Employee.FullName = EmployeeFullName.Text;
            Employee.UserName = EmployeeUserName.Text;
            Employee.Password = EmployeePassword.Text;
            Employee.AllowInventory= AllowInventoryBox.IsChecked.Value;
            Employee.AllowStaff= AllowStaffBox.IsChecked.Value;
            Employee.AllowSale= AllowSaleBox.IsChecked.Value;
            Controller._Context.SaveChanges();
            // This path uses Refresh rather than the RefreshAll called after add and delete.
            Controller.Refresh();
            Close();
        }

        private void SaveButton_Click(object sender, RoutedEventArgs e)
        {
            // The same three non-blank checks as the add form; the check box flags need no check.
            if(!string.IsNullOrWhiteSpace(EmployeeFullName.Text)&&!string.IsNullOrWhiteSpace(EmployeeUserName.Text)&&!string.IsNullOrWhiteSpace(EmployeePassword.Text)) SaveEditForm();
            else MessageBox.Show(" قم بادخال جميع البيانات المطلوبة ");
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }
    }
}
