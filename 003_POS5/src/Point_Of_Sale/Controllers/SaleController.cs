/*
 * Drives one sales invoice in the Sale window from start to checkout. LoadSale resets and disables
 * the invoice controls, and NewSale enables them, binds a fresh in-memory InvoiceList and numbers
 * the invoice after the highest stored summary. AddToInvoice turns scanned barcodes into lines.
 * EndSale totals the lines into a SellBillSummary and hands it to an EndSales window, and
 * CancelInvoice reloads the window and returns to the idle state. NewSale must run before
 * AddToInvoice, RemoveItem or EndSale, since they use InvoiceList and the invoice number label.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace Point_Of_Sale.Controllers
{
    using Point_Of_Sale.Models;
    using Point_Of_Sale.Views;
    using System.Windows;

    public class SaleController
    {
        public DataContext _Context;
        public Sale Window;

        /// <summary>
        /// Lines of the open invoice; the grid binds directly to this list, so changes show only
        /// after Refresh or RefreshAll.
        /// </summary>
        private List<SellingBill> InvoiceList { get; set; }
        private SellBillSummary InvoiceSummary { get; set; }
        
        public SaleController(Sale Win)
        {
            _Context = new DataContext();
            this.Window = Win;
            LoadSale();
        }

        public void LoadSale()
        {
            this.Window.BarCodeNumberBox.Text = "";
            
            this.Window.InvoiceGrid.ItemsSource = null;
            this.Window.BarCodeCheckBox.IsChecked = false;
            Window.BarCodeCheckBox.IsEnabled = false;
            Window.BarCodeNumberBox.IsEnabled = false;
            this.Window.AddToInvoiceButton.IsEnabled = false;
            this.Window.EndSaleButton.IsEnabled = false;
            this.Window.CancelInvoiceButton.IsEnabled = false;
            this.Window.InvoiceGrid.IsEnabled = false;

            Window.InvoiceNumberLabel.Content = "";
            Window.InvoiceDateLabel.Content = "";
            Window.NumberOfItemsLabel.Content = "";
            Window.InvoiceValueLabel.Content = "";



            this.Window.InvoiceGrid.ItemsSource = null;
        }

        internal void EndSale()
        {
            InvoiceSummary = new SellBillSummary();

            // Example: a line with BuyingPrice 2, Amount 3 and TotalPrice 7.5 adds 6 to
            // TotalBuyPrice and 7.5 to TotalSellPrice.
            foreach(var line in InvoiceList)
            {
                InvoiceSummary.TotalBuyPrice += line.BuyingPrice * line.Amount;
                InvoiceSummary.TotalSellPrice += line.TotalPrice;
            }
            

            // The number comes from the label NewSale filled in; if that label is empty, int.Parse
            // throws.
            InvoiceSummary.Id = int.Parse(Window.InvoiceNumberLabel.Content.ToString());
            InvoiceSummary.NumberOfItems = InvoiceList.Count;
            InvoiceSummary.Customer_Id = 1;
            InvoiceSummary.Time = DateTime.Now.ToShortTimeString();
            InvoiceSummary.Day = DateTime.Now.Day;
            InvoiceSummary.Month = DateTime.Now.Month;
            InvoiceSummary.Year = DateTime.Now.Year;
            // The summary is not saved here; it goes to the EndSales window together with the
            // lines and this controller.
            EndSales endSalesWindow = new EndSales(InvoiceSummary,InvoiceList,this);
            endSalesWindow.Show();
        }


        public void NewSale()
        {
            Window.NewInvoiceButton.IsEnabled = false;
            Window.EndButton.IsEnabled = false;
            
            Window.BarCodeCheckBox.IsEnabled = true;
            Window.AddToInvoiceButton.IsEnabled = true;
            Window.EndSaleButton.IsEnabled = true;
            Window.CancelInvoiceButton.IsEnabled = true;
            Window.InvoiceGrid.IsEnabled = true;

            InvoiceList = new List<SellingBill>();

            Window.InvoiceGrid.ItemsSource = InvoiceList;

            var summaries = _Context.SellBillSummaryies.OrderBy(s => s.Id).ToList();

            // Takes the highest Id plus one: stored Ids 1, 2 and 5 give 6, and no summaries give
            // 1.
            Window.InvoiceNumberLabel.Content = (summaries.LastOrDefault()?.Id ?? 0) + 1;
            Window.InvoiceDateLabel.Content = DateTime.Now.Day + "/" + DateTime.Now.Month + "/" + DateTime.Now.Year;
            Window.NumberOfItemsLabel.Content = "0";
            Window.InvoiceValueLabel.Content = "0.00";
        }

        internal void Refresh()
        {
            // Items.Refresh re-reads the bound list, which is needed after an Add or Remove
            // because a List does not notify the grid.
            this.Window.InvoiceGrid.Items.Refresh();
            UpdateSummary();
        }

        internal void RefreshAll()
        {
            
            // Unbinding and rebinding makes the grid rebuild every row, so an edited Amount and
            // TotalPrice appear.
            this.Window.InvoiceGrid.ItemsSource = null;
            Window.InvoiceGrid.ItemsSource = InvoiceList;
            UpdateSummary();
        }

        private void UpdateSummary()
        {
            float price = 0;

            // Example: lines with TotalPrice 7.5 and 2 show a value of 9.5 and a count of 2.
            foreach(SellingBill selling in Window.InvoiceGrid.Items)
            {
                price += selling.TotalPrice;
            }

            Window.InvoiceValueLabel.Content = price;
            Window.NumberOfItemsLabel.Content = Window.InvoiceGrid.Items.Count;
        }
        internal void AddToInvoice()
        {
            // When several inventory rows share the barcode, the last one returned is used.
            var inventoryItem = _Context.Inventory.Where(c => c.BarCode.Equals(Window.BarCodeNumberBox.Text)).ToList().LastOrDefault();
            if (inventoryItem != null)
            {
                int index = -1;

                if (InvoiceList.Count > 0)
                {
                    // Lines are matched by item name, so a second barcode with the same name adds
                    // to the existing line.
                    index = IndexInInvoice(inventoryItem.ItemName);
                }

                if (index == -1)
                {
                    int amount = GetItemsAmountFromInventory(inventoryItem.ItemName);
                    SellingBill selling = new SellingBill()
                    {
                        BarCode = inventoryItem.BarCode,
                        ItemName = inventoryItem.ItemName,
                        BuyingPrice = inventoryItem.BuyingPrice,
                        SellingPrice = inventoryItem.SellingPrice,
                        Amount = 1,
                        TotalPrice = inventoryItem.SellingPrice*1
                    };
                    InvoiceList.Add(selling);
                    
                    Refresh();
                }
                else
                {
                    var line = InvoiceList.ElementAt(index);
                    // Example: SellingPrice 2.5 and Amount 2 become Amount 3 and TotalPrice 7.5.
                    line.Amount += 1;
                    line.TotalPrice = line.SellingPrice * line.Amount;
                    RefreshAll();
                }
            }
            else
            {
                MessageBox.Show("رقم الباركود غير صحيح");
            }

            
            Refresh();
        }

        private int IndexInInvoice(string ItemName)
        {
            for (int index = 0; index < InvoiceList.Count; index++)
            {
                var item = InvoiceList.ElementAt(index);
                if (item.ItemName.Equals(ItemName))
                    return index;
            }

            return -1;
        }

        private int GetItemsAmountFromInventory(string Name)
        {
            int amount = 0;
            try
            {
                // When no rows match, SQL's SUM returns null and EF throws on converting it to
                // int, so the catch turns that case into 0.
                amount = _Context.Inventory.Where(p => p.ItemName.Equals(Name)).Select(p => p.Amount).Sum();
            }
            catch (Exception)
            {
                amount = 0;
            }

            return amount;
        }

        internal void RemoveItem(SellingBill Item)
        {
            InvoiceList.Remove(Item);
            Refresh();
        }

        internal void CancelInvoice()
        {
            // Re-running InitializeComponent reloads the window's markup before LoadSale resets
            // its contents.
            Window.InitializeComponent();
            
            LoadSale();
            
            // LoadSale leaves these two buttons alone, so the idle state is restored here.
            Window.NewInvoiceButton.IsEnabled = true;
            Window.EndButton.IsEnabled = true;

        }

        internal void Dispose()
        {
            // Releases only this controller's context, not the one MainController shares.
            _Context.Dispose();
        }
    }
}
