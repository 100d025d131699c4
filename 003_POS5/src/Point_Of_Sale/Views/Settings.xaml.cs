/*
 * Settings window that only loads its XAML content and closes when the end button is clicked.
 */
using System.Windows;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for Settings.xaml
    /// </summary>
    public partial class Settings : Window
    {
        public Settings()
        {
            InitializeComponent();
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }
    }
}
