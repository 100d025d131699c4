/*
 * Shows invoices in a window that hands itself to an InvoicesController, which the handlers use
 * for searching and for fetching invoice lines. Pressing Enter in the search box passes its text
 * to FindInvoice. Double-clicking a grid row opens an InvoiceDetails window with the lines the
 * controller returns for the selected summary.
 */
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace Point_Of_Sale.Views
{
    public partial class Invoices : Window
    {
        public InvoicesController Controller;
        public Invoices()
        {
            InitializeComponent();
            // Built after InitializeComponent, so the named controls already exist when the
            // controller receives this window.
            Controller = new InvoicesController(this);
        }

        private void TextBox_KeyDown(object sender, KeyEventArgs e)
        {
            // Only Enter searches. Focus has already cleared the prompt, so the text passed is
            // what was typed, possibly empty.
            if (e.Key == Key.Enter) Controller.FindInvoice(((TextBox)sender).Text);
        }

        private void InvoicesGrid_MouseDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // A double-click with no selected row does nothing. The cast assumes every grid row is
            // a SellBillSummary.
            if (InvoicesGrid.SelectedItem != null)
            {
                InvoiceDetails window = new InvoiceDetails(Controller.InvoiceLines((SellBillSummary)InvoicesGrid.SelectedItem));
                window.Show();
            }
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Clearing on focus removes the prompt, so typed text replaces it. The prompt returns only
        /// when nothing was typed.
        /// </summary>
        private void TextBox_GotFocus(object sender, RoutedEventArgs e)
        {
            TextBox t = (TextBox)sender;
            t.Text = string.Empty;
        }

        private void TextBox_LostFocus(object sender, RoutedEventArgs e)
        {
            TextBox t = (TextBox)sender;
            // Whitespace-only input counts as empty and is replaced by the prompt.
            if (string.IsNullOrWhiteSpace(t.Text)) t.Text = "ادخل رقم الفاتورة";
        }
    }
}
