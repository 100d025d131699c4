/*
 * Shell window holding a frame that starts on the Login page, a clock label updated every second
 * and a date label. Each feature button opens a separate window. The Login page enables or
 * disables those buttons, so this class never checks permissions itself.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Navigation;

namespace Point_Of_Sale.Views
{
    public partial class Main : Window
    {
        public Main()
        {
            InitializeComponent();

            //initialize the live time clock
            new System.Windows.Threading.DispatcherTimer(new TimeSpan(0, 0, 1), System.Windows.Threading.DispatcherPriority.Normal, delegate
            {
                LiveTimeLabel.Content = DateTime.Now.ToLongTimeString();

            }, this.Dispatcher);

            //initialize the date label
            this.LoginShow();
        }

        private void LoginShow()
        {
            //get the hide nevigation bar
            MainFrame.NavigationUIVisibility = NavigationUIVisibility.Hidden;
            //set the mian viewer to login screen
            MainFrame.Content = new Login(this);
            //set the current day date
            DayLabel.Content = DateTime.Now.Day + "/" + DateTime.Now.Month + "/" + DateTime.Now.Year;

        }

        private void Exit_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }

        private void InventoryButton_Click(object sender, RoutedEventArgs e)
        {
            // Each click creates a new window, so repeated clicks open several independent copies.
            Materials materials = new Materials();
            materials.Show();
        }

        private void InvoicesButton_Click(object sender, RoutedEventArgs e)
        {
            Invoices invoices = new Invoices();
            invoices.Show();
        }

        private void EmployeesButton_Click(object sender, RoutedEventArgs e)
        {
            Employees employees = new Employees();
            employees.Show();
        }

        private void SalesButton_Click(object sender, RoutedEventArgs e)
        {
            Sale sales = new Sale();
            sales.Show();
        }

        private void SettingsButton_Click(object sender, RoutedEventArgs e)
        {
            Settings settings = new Settings();
            settings.Show();
        }

        private void AboutButton_Click(object sender, RoutedEventArgs e)
        {
            About about = new About();
            about.Show();
        }
    }
}
