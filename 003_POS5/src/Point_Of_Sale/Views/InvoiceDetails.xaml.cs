/*
 * Read-only window that binds the given invoice lines straight to its grid; the list is shown as
 * passed, with no query.
 */
using System.Collections.Generic;
using System.Windows;
using Point_Of_Sale.Models;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for InvoiceDetails.xaml
    /// </summary>
    public partial class InvoiceDetails : Window
    {
        public InvoiceDetails(List<SellingBill> InvoiceLines)
        {
            InitializeComponent();
            InvoiceLinesGrid.ItemsSource = InvoiceLines;
        }
    }
}
