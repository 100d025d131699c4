/*
 * Employee management window whose grid is driven by an EmployeesController built around this
 * window. The add, edit and delete buttons open separate windows and hand each one this same
 * controller, so those windows can save through its context and refresh this grid when they
 * finish. Edit and delete work on the grid's selected row and show a message instead when nothing
 * is selected.
 */
using System.Windows;
using Point_Of_Sale.Controllers;
using System.Windows.Controls;
using Point_Of_Sale.Models;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for Employees.xaml
    /// </summary>
    public partial class Employees : Window
    {
        /// <summary>
        /// Public so the controller's owner and the child windows share a single context and
        /// refresh path.
        /// </summary>
        public EmployeesController Controller;
        public Employees()
        {
            InitializeComponent();
            Controller = new EmployeesController(this);
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }

        private void EditButton_Click(object sender, RoutedEventArgs e)
        {
            if (EmployeesGrid.SelectedItem != null)
            {
                // The selected User object itself is passed, not a copy, so the edit window
                // changes the row shown here.
                EmployeesEdit window = new EmployeesEdit((User)EmployeesGrid.SelectedItem,Controller);
                window.Show();
            }
            else MessageBox.Show(" يجب تحديد موظف ليتم تعديل البيانات الخاصة به ");
        }

        private void AddButton_Click(object sender, RoutedEventArgs e)
        {
            EmployeesAdd window = new EmployeesAdd(Controller);
            window.Show();
        }

        private void DeleteButton_Click(object sender, RoutedEventArgs e)
        {
            if(EmployeesGrid.SelectedItem!=null)
            {
                string Message = "هل انت متاكد من انك تريد حذف " + ((User)EmployeesGrid.SelectedItem).UserName;                
                // The delete window checks the password and performs the removal; this handler
                // only builds the prompt text.
                Delete window = new Delete(Message, Controller,(User)EmployeesGrid.SelectedItem);
                window.Show();
            }
            else MessageBox.Show(" يجب تحديد الموظف المراد حذفه ");
        }
    }
}
