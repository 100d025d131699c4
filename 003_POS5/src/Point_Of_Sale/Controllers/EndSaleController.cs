/*
 * Stores a finished sale: the EndSales window's summary and invoice lines go into one context and
 * are saved together, then the sale's invoice is cancelled and the window closed.
 */
using Point_Of_Sale.Models;
using Point_Of_Sale.Views;

namespace Point_Of_Sale.Controllers
{
    public class EndSaleController
    {
        public DataContext _Context;
        private EndSales EndSalesWin { get; set; }
        public EndSaleController(EndSales EndSales)
        {
            this.EndSalesWin = EndSales;
            _Context = new Controllers.DataContext();
        }

        internal void Print()
        {
            _Context.SellBillSummaryies.Add(this.EndSalesWin.InvoiceSummary);
            foreach (SellingBill invItem in EndSalesWin.InvoiceList)
            {
                invItem.SellBill_Id = EndSalesWin.InvoiceSummary.Id;
                _Context.SellingBills.Add(invItem);
            }
            _Context.SaveChanges();
            // Reached only if SaveChanges did not throw, so a failed save leaves the invoice and
            // window as they were.
            EndSalesWin.SaleController.CancelInvoice();

            EndSalesWin.Close();
        }
    }
}
