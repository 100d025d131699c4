using Point_Of_Sale.Controllers;
using System.Windows;
using System.Windows.Controls;

namespace Point_Of_Sale.Views
{
    public partial class Invoices : Window
    {

        public Invoices()
        {
            InitializeComponent();
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Clearing on focus removes the prompt, so typed text replaces it. The box shows the
        /// prompt again whenever it loses focus.
        /// </summary>
        private void TextBox_GotFocus(object sender, RoutedEventArgs e)
        {
            TextBox t = (TextBox)sender;
            t.Text = string.Empty;
        }

        private void TextBox_LostFocus(object sender, RoutedEventArgs e)
        {
            TextBox t = (TextBox)sender;
            t.Text = "ادخل رقم الفاتورة";
        }
    }
}
