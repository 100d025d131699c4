/*
 * Closing window for a sale. It shows the invoice number, a day/month/year date, the item count
 * and the total taken from the passed summary. It computes the change due as the paid amount is
 * typed. The invoice lines and the SaleController are kept in public fields next to an
 * EndSaleController built around this window, and printing is left to that controller.
 */
using System.Windows;
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System.Collections.Generic;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for EndSales.xaml
    /// </summary>
    public partial class EndSales : Window
    {
        public EndSaleController Controller;
        public SellBillSummary InvoiceSummary;
        public List<SellingBill> InvoiceList;
        public SaleController SaleController;
        public EndSales(SellBillSummary InvSummary,List<SellingBill>InvList,SaleController SaleCont) 
        { 
            InitializeComponent();
            Controller = new EndSaleController(this);
            InvoiceSummary = InvSummary;
            InvoiceList = InvList;
            SaleController = SaleCont;
            InvoiceNumberLabel.Content = InvSummary.Id;
            // The date parts are joined as day/month/year, so day 5, month 3, year 2024 shows as
            // 5/3/2024.
            InvoiceDateLabel.Content = InvSummary.Day + "/" + InvSummary.Month + "/" + InvSummary.Year;
            InvoiceNumberOfItemsLabel.Content = InvSummary.NumberOfItems;
            InvoiceValueLabel.Content = InvSummary.TotalSellPrice;
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }

        private void PayingBox_TextChanged(object sender, System.Windows.Controls.TextChangedEventArgs e)
        {
            float Paying;
            // The total is read back from the label text. For example, paying 100 against a total
            // of 73.5 shows 26.5. A blank or unparsable payment clears the change box, and
            // underpayment shows a negative value.
            if(!string.IsNullOrWhiteSpace(PayingBox.Text) && float.TryParse(PayingBox.Text, out Paying))RestBox.Text = (Paying - float.Parse(InvoiceValueLabel.Content.ToString())).ToString();
            else RestBox.Text = "";
        }

        private void PrintButton_Click(object sender, RoutedEventArgs e)
        {
            Controller.Print();
        }
    }
}
