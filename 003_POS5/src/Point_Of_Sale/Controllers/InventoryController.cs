/*
 * Manages the stock rows shown in the Materials window and its add and edit dialogs, with one
 * DataContext shared by every method until Dispose. Add and edit read the dialog boxes, write an
 * InventoryLog entry beside each Inventory change and save both together, then clear the boxes.
 * Rows are matched by item name plus buying price, so the same item bought at two prices becomes
 * two rows. The grid totals are recomputed after each load or refresh.
 */
using Point_Of_Sale.Models;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;

namespace Point_Of_Sale.Controllers
{
    public class InventoryController
    {
        public Views.Materials Window;
        public Controllers.DataContext _Context;
        /// <summary>
        /// Amount and selling price captured by Fill for the edit window; EditItem subtracts them
        /// to log changes, so Fill must run first or the log holds the full values instead of
        /// differences.
        /// </summary>
        private int OldAmount;
        private float OldSellingPrice;
        public InventoryController(Views.Materials win)
        {
            _Context = new Controllers.DataContext();
            Window = win;
            // Loads the whole Inventory table once, so the grid and labels are filled as soon as
            // the window opens.
            LoadMaterials();
        }

        private void LoadMaterials()
        {
            Window.InventoryGrid.ItemsSource = _Context.Inventory.ToList();
            UpdateSummary();
        }

        internal void UpdateSummary()
        {
            int count = 0;
            float totalPurchases = 0, totalSellings = 0;
            // Assumes ItemsSource holds Inventory objects, as LoadMaterials and RefreshAll set it;
            // each row adds its price times its amount to the totals.
            foreach (Inventory inventoryItem in Window.InventoryGrid.ItemsSource)
            {
                count++;
                totalPurchases += inventoryItem.BuyingPrice * inventoryItem.Amount;
                totalSellings += inventoryItem.SellingPrice * inventoryItem.Amount;
            }

            // Rounds to two decimal places by scaling to hundredths, e.g. 10.006 gives 1000.6,
            // rounded to 1001, then 10.01.
            totalPurchases = (float)Math.Round(totalPurchases * 100) / 100;
            totalSellings = (float)Math.Round(totalSellings * 100) / 100;

            Window.NumberOfItemsLabel.Content = count.ToString();
            Window.TotalBuyingPriceLabel.Content = totalPurchases.ToString();
            Window.TotalSellingPriceLabel.Content = totalSellings.ToString();
        }

        internal void Refresh()
        {
            // Redraws the rows already bound without rereading the database; RefreshAll is the one
            // that rereads.
            Window.InventoryGrid.Items.Refresh();
            UpdateSummary();
        }

        internal void RefreshAll()
        {
            Window.InventoryGrid.ItemsSource = null;
            Window.InventoryGrid.ItemsSource = _Context.Inventory.ToList();
            UpdateSummary();
        }

        /// <summary>
        /// Clears every box; AddItem and EditItem call this at their end whether or not all boxes
        /// were filled.
        /// </summary>
        internal void Reload(Views.MaterialsAdd AddWindow)
        {
            AddWindow.ItemNameBox.Text = null;
            AddWindow.CategoryNameBox.Text = null;
            AddWindow.AmountBox.Text = null;
            AddWindow.BuyingPriceBox.Text = null;
            AddWindow.SellingPriceBox.Text = null;
        }

        private void Reload(Views.MaterialsEdit EditWindow)
        {
            EditWindow.ItemNameBox.Text = null;
            EditWindow.CategoryNameBox.Text = null;
            EditWindow.AmountBox.Text = null;
            EditWindow.BuyingPriceBox.Text = null;
            EditWindow.SellingPriceBox.Text = null;
        }

        internal void Fill(Views.MaterialsAdd AddWindow, Inventory Inv)
        {
            AddWindow.ItemNameBox.Text = Inv.ItemName;
            AddWindow.CategoryNameBox.Text = Inv.CategoryName;
            AddWindow.AmountBox.Text = Inv.Amount.ToString();
            AddWindow.BuyingPriceBox.Text = Inv.BuyingPrice.ToString();
            AddWindow.SellingPriceBox.Text = Inv.SellingPrice.ToString();
        }
        internal void Fill(Views.MaterialsEdit EditWindow, Inventory Inv)
        {
            EditWindow.ItemNameBox.Text = Inv.ItemName;
            EditWindow.CategoryNameBox.Text = Inv.CategoryName;
            EditWindow.AmountBox.Text = Inv.Amount.ToString();
            EditWindow.BuyingPriceBox.Text = Inv.BuyingPrice.ToString();
            EditWindow.SellingPriceBox.Text = Inv.SellingPrice.ToString();

            OldAmount = Inv.Amount;
            OldSellingPrice = Inv.SellingPrice;
        }

        internal void AddItem(Views.MaterialsAdd AddWindow)
        {
            // All five boxes must hold non-blank text; the numeric boxes are then read with
            // float.Parse and int.Parse, which throw on text that is not a number, so the boxes
            // are not cleared in that case.
            if (!string.IsNullOrWhiteSpace(AddWindow.ItemNameBox.Text)
                    && !string.IsNullOrWhiteSpace(AddWindow.CategoryNameBox.Text)
                    && !string.IsNullOrWhiteSpace(AddWindow.AmountBox.Text)
                    && !string.IsNullOrWhiteSpace(AddWindow.BuyingPriceBox.Text)
                    && !string.IsNullOrWhiteSpace(AddWindow.SellingPriceBox.Text))
            {
                // adding Log
                InventoryLog inventoryLog = new InventoryLog
                {
                    UserName = MainController.LoggedUser,
                    ItemName = AddWindow.ItemNameBox.Text,
                    BuyingPrice = float.Parse(AddWindow.BuyingPriceBox.Text),
                    SellingPrice = float.Parse(AddWindow.SellingPriceBox.Text),
                    Amount = int.Parse(AddWindow.AmountBox.Text),
                    Time = DateTime.Now.ToShortTimeString(),
                    Month = DateTime.Now.Month,
                    Day = DateTime.Now.Day,
                    Year = DateTime.Now.Year
                };

                // adding Inventory
                float BuyingPrice = float.Parse(AddWindow.BuyingPriceBox.Text);
                // Existing stock is matched on name and exact buying price; SingleOrDefault throws
                // if more than one row matches.
                var inventoryObject = _Context.Inventory
                    .Where(p => p.ItemName == AddWindow.ItemNameBox.Text && p.BuyingPrice == BuyingPrice)
                    .SingleOrDefault();
                // Restocking: only the amount grows; the typed category and selling price are not
                // applied to the existing row, and the log reuses its barcode.
                if (inventoryObject != null)
                {
                    inventoryObject.Amount += inventoryLog.Amount;
                    inventoryLog.BarCode = inventoryObject.BarCode;
                    _Context.InventoryLogs.Add(inventoryLog);
                    _Context.SaveChanges();
                    MessageBox.Show("تم اضافة عدد   " + inventoryLog.Amount + " " + inventoryObject.ItemName);
                }
                else
                {
                    Item newItem = new Item();
                    newItem.Name = inventoryLog.ItemName;
                    // The Item row exists to supply an Id for the barcode. If saving it fails (the
                    // name is already there), the existing Item supplies the Id.
                    try
                    {
                        _Context.Items.Add(newItem);
                        _Context.SaveChanges();
                    }
                    catch (System.Data.Entity.Infrastructure.DbUpdateException)
                    {
                        // Removing the Added entity stops the next SaveChanges from trying to
                        // insert it again.
                        _Context.Items.Remove(newItem);
                        newItem = _Context.Items.Find(inventoryLog.ItemName);
                    }
                    inventoryObject = new Inventory();
                    inventoryObject.ItemName = inventoryLog.ItemName;
                    inventoryObject.CategoryName = AddWindow.CategoryNameBox.Text;
                    inventoryObject.BuyingPrice = float.Parse(AddWindow.BuyingPriceBox.Text);
                    inventoryObject.SellingPrice = float.Parse(AddWindow.SellingPriceBox.Text);
                    inventoryObject.Amount = inventoryLog.Amount;
                    // The barcode is the Item Id followed by BarCodeGenerator's digits for the
                    // first two letters of name and category, e.g. Id 7, "Apple", "Drinks" gives
                    // "7" + "90122" = "790122".
                    inventoryObject.BarCode = newItem.Id + BarCodeGenerator(inventoryLog.ItemName.Substring(0, Math.Min(2, inventoryLog.ItemName.Length)) + inventoryObject.CategoryName.Substring(0, Math.Min(2, inventoryObject.CategoryName.Length)));
                    inventoryLog.BarCode = inventoryObject.BarCode;
                    _Context.InventoryLogs.Add(inventoryLog);
                    _Context.Inventory.Add(inventoryObject);
                    // One save writes the new Inventory row and its log entry together.
                    _Context.SaveChanges();
                    MessageBox.Show("تم اضافة صنف  " + inventoryObject.ItemName);
                }
            }
            else
            {
                MessageBox.Show("يجب ملئ جميع البيانات المطلوبة");
            }
            Reload(AddWindow);
        }

        internal void EditItem(Views.MaterialsEdit EditWindow)
        {
            // Logs differences, not values: with OldAmount 10 and a new amount of 14 the log's
            // Amount is 4, and a selling price changed from 5.5 to 6 logs 0.5; the buying price is
            // logged as typed.
            if (!string.IsNullOrWhiteSpace(EditWindow.ItemNameBox.Text)
                    && !string.IsNullOrWhiteSpace(EditWindow.CategoryNameBox.Text)
                    && !string.IsNullOrWhiteSpace(EditWindow.AmountBox.Text)
                    && !string.IsNullOrWhiteSpace(EditWindow.BuyingPriceBox.Text)
                    && !string.IsNullOrWhiteSpace(EditWindow.SellingPriceBox.Text))
            {
                // adding Log
                InventoryLog inventoryLog = new InventoryLog
                {
                    UserName = MainController.LoggedUser,
                    ItemName = EditWindow.ItemNameBox.Text,
                    BuyingPrice = float.Parse(EditWindow.BuyingPriceBox.Text),
                    SellingPrice = float.Parse(EditWindow.SellingPriceBox.Text) - OldSellingPrice,
                    Amount = int.Parse(EditWindow.AmountBox.Text) - OldAmount,
                    Time = DateTime.Now.ToShortTimeString(),
                    Month = DateTime.Now.Month,
                    Day = DateTime.Now.Day,
                    Year = DateTime.Now.Year
                };
                float BuyingPrice = float.Parse(EditWindow.BuyingPriceBox.Text);
                // The row is found by the name and buying price now in the boxes, so if either was
                // changed the lookup finds nothing, nothing is saved and no message appears.
                var inventoryObject = _Context.Inventory
                    .Where(p => p.ItemName == EditWindow.ItemNameBox.Text && p.BuyingPrice == BuyingPrice)
                    .SingleOrDefault();
                if (inventoryObject != null)
                {
                    inventoryObject.ItemName = EditWindow.ItemNameBox.Text;
                    inventoryObject.CategoryName = EditWindow.CategoryNameBox.Text;
                    inventoryObject.Amount = int.Parse(EditWindow.AmountBox.Text);
                    inventoryObject.BuyingPrice = float.Parse(EditWindow.BuyingPriceBox.Text);
                    inventoryObject.SellingPrice = float.Parse(EditWindow.SellingPriceBox.Text);
                    inventoryLog.BarCode = inventoryObject.BarCode;
                    _Context.InventoryLogs.Add(inventoryLog);
                    _Context.SaveChanges();
                    MessageBox.Show("تم تعديل صنف  " + inventoryObject.ItemName);
                }
            }
            else
            {
                MessageBox.Show("يجب ملئ جميع البيانات المطلوبة");
            }
            Reload(EditWindow);
        }
        internal void RemoveItem(Inventory InvItem)
        {
            // Deletes every log entry with the same name and buying price along with the stock
            // row; the removals are only tracked and reach the database at this context's next
            // SaveChanges.
            var logEntries = _Context.InventoryLogs
                   .Where(p => p.ItemName == InvItem.ItemName && p.BuyingPrice == InvItem.BuyingPrice).ToList();
            foreach (InventoryLog logEntry in logEntries)
            {
                _Context.InventoryLogs.Remove(logEntry);
            }
            _Context.Inventory.Remove(InvItem);
        }
        /// <summary>
        /// Turns each character into its character code modulo 28, written as one or two decimal
        /// digits and concatenated; e.g. "ApDr" gives 65%28=9, 112%28=0, 68%28=12, 114%28=2, so
        /// "90122".
        /// </summary>
        private string BarCodeGenerator(string Origin)
        {
            string digits = "";
            for (int i = 0; i < Origin.Length; i++)
            {
                char ch = Origin[i];
                digits += Convert.ToInt32(ch) % 28;
            }
            return digits;
        }

        /// <summary>
        /// Releases the shared context; the controller cannot query or save after this.
        /// </summary>
        internal void Dispose()
        {
            this._Context.Dispose();
        }
    }
}
