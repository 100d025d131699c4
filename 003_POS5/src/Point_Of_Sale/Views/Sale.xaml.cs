/*
 * Main sale window; it creates its own SaleController, passing itself in, and each button forwards
 * to a controller call for new, ended or cancelled invoices and for adding or removing lines.
 * Double-clicking an invoice cell whose TabIndex is 3 opens SAQ to change that row's amount.
 */
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for Sale.xaml
    /// </summary>
    public partial class Sale : Window
    {
        public SaleController Controller;
        public Sale()
        {
            InitializeComponent();
            Controller = new SaleController(this);
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }

        private void NewInvoiceButton_Click(object sender, RoutedEventArgs e)
        {
            Controller.NewSale();
        }

        private void EndSaleButton_Click(object sender, RoutedEventArgs e)
        {
            Controller.EndSale();
        }

        private void BarCodeCheckBox_Checked(object sender, RoutedEventArgs e)
        {
            // The barcode box can be typed in only while the check box is checked.
            BarCodeNumberBox.IsEnabled = true;
        }

        private void BarCodeCheckBox_Unchecked(object sender, RoutedEventArgs e)
        {
            BarCodeNumberBox.IsEnabled = false;
        }

        private void RemoveItemButton_Click(object sender, RoutedEventArgs e)
        {
            // Each remove button sits in a row whose DataContext is that row's SellingBill.
            Controller.RemoveItem((SellingBill)((FrameworkElement)sender).DataContext);
        }

        private void AddToInvoiceButton_Click(object sender, RoutedEventArgs e)
        {
            Controller.AddToInvoice();
        }

        private void DataGridCell_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            var cell = (DataGridCell)sender;
            // Only the cell with TabIndex 3 opens the window; SAQ is shown without blocking, so
            // the sale window stays usable.
            if (cell.TabIndex == 3)
            {
                SAQ amountWindow = new SAQ(this.Controller,(SellingBill)InvoiceGrid.SelectedItem);
                amountWindow.Show();
            }
        }

        private void CancelInvoiceButton_Click(object sender, RoutedEventArgs e)
        {
            Controller.CancelInvoice();
        }

        private void BarCodeNumberBox_GotFocus(object sender, RoutedEventArgs e)
        {
            BarCodeNumberBox.Text = "";
        }
    }
}
