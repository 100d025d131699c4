/*
 * Page shown after login. Its button calls MainController.Logout with the main window, then puts a
 * new Login page in the frame, whose constructor disables the feature buttons again.
 */
using Point_Of_Sale.Controllers;
using System.Windows;
using System.Windows.Controls;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for Logout.xaml
    /// </summary>
    public partial class Logout : Page
    {
        Main MainWindow;
        public Logout(Main MainW)
        {
            InitializeComponent();
            MainWindow = MainW;
        }

        private void LogoutButton_Click(object sender, RoutedEventArgs e)
        {
            MainController.Logout(MainWindow);
            MainWindow.MainFrame.Content = new Login(MainWindow);
        }
    }
}
