/*
 * Looks up invoice summaries by id for the Invoices window's grid and loads the lines of a chosen
 * summary. Both go through one data context, which is created with the controller and released by
 * Dispose.
 */
using Point_Of_Sale.Models;
using System.Collections.Generic;
using System.Linq;

namespace Point_Of_Sale.Controllers
{
    public class InvoicesController
    {
        public DataContext _Context;
        public Views.Invoices Window;
        public InvoicesController(Views.Invoices Win)
        {
            _Context = new DataContext();
            Window = Win;
        }

        internal void FindInvoice(string Number)
        {
            int id;
            // Non-numeric input leaves id at 0, so the query then matches summaries whose Id is 0.
            int.TryParse(Number, out id);
            Window.InvoicesGrid.ItemsSource = null;
            Window.InvoicesGrid.ItemsSource = _Context.SellBillSummaryies.Where(s => s.Id == id).ToList();
        }

        internal List<SellingBill> InvoiceLines(SellBillSummary Summary)
        {
            return _Context.SellingBills.Where(b => b.SellBill_Id == Summary.Id).ToList();
        }

        internal void Dispose()
        {
            _Context.Dispose();
        }
    }
}
