/*
 * Shows every user row in the Employees window's grid, using a database context this controller
 * owns. The grid loads once on construction. Refresh redraws the rows already bound, RefreshAll
 * queries the database again, and Dispose releases the context.
 */
using System.Linq;

namespace Point_Of_Sale.Controllers
{
    using Point_Of_Sale.Models;
    using Point_Of_Sale.Views;
    using System.Windows;

    public class EmployeesController
    {
        public DataContext _Context;
        public Employees Window;

        public EmployeesController(Employees Win)
        {
            _Context = new DataContext();
            this.Window = Win;
            LoadEmployees();
        }

        internal void LoadEmployees()
        {
            
            this.Window.EmployeesGrid.ItemsSource = _Context.Users.ToList();
        }

        internal void Refresh()
        {
            
            this.Window.EmployeesGrid.Items.Refresh();
        }

        internal void RefreshAll()
        {
            
            // Clearing ItemsSource first makes the grid drop its old rows before it binds the
            // freshly queried list.
            this.Window.EmployeesGrid.ItemsSource = null;
            Window.EmployeesGrid.ItemsSource = _Context.Users.ToList();
        }

        
        public void Dispose()
        {
            _Context.Dispose();
        }
    }
}
