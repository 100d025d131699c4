using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;

namespace Point_Of_Sale.Views
{
    public partial class MaterialsAdd : Window
    {
        InventoryController Controller;
        public MaterialsAdd(InventoryController cont)
        {
            InitializeComponent();
            this.Controller = cont;

        }

        private void AddButton_Click(object sender, RoutedEventArgs e)
        {
            // The refresh runs after AddItem returns, so the grid is refreshed whatever the add
            // did.
            this.Controller.AddItem(this);
            this.Controller.RefreshAll();
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }

        private void BarcodeList_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            if (BarcodeList.Items.Count > 0)
            {
                this.BarcodeList.Visibility = Visibility.Hidden;
                // The handler is detached while the box is filled and then emptied below.
                // Otherwise each Text assignment would rebuild the list while it is still being
                // read.
                this.BarCodeNumberBox.TextChanged -= new TextChangedEventHandler(this.BarCodeNumberBox_TextChanged);
                // SelectedIndex is -1 when the selection was removed rather than chosen.
                if (this.BarcodeList.SelectedIndex != -1)
                {
                    this.BarCodeNumberBox.Text = this.BarcodeList.SelectedItem.ToString();
                    // FirstOrDefault gives null when no item has this barcode, and Fill receives
                    // that null as it is.
                    Point_Of_Sale.Models.Inventory inv = this.Controller._Context.Inventory
                                                .Where(c => c.BarCode.Equals(BarCodeNumberBox.Text)).FirstOrDefault();
                    this.Controller.Fill(this, inv);
                    // The box is emptied after filling. Because the handler is detached, this does
                    // not reopen the list. The list is emptied before its selection is cleared, so
                    // the SelectionChanged this raises skips the block above instead of attaching
                    // the text handler a second time.
                    this.BarCodeNumberBox.Text = "";
                    this.BarcodeList.Items.Clear();
                    this.BarcodeList.SelectedItem = null;
                    this.BarcodeList.Visibility = Visibility.Hidden;
                }
                this.BarCodeNumberBox.TextChanged += new TextChangedEventHandler(this.BarCodeNumberBox_TextChanged);
            }
        }

        private void BarCodeNumberBox_TextChanged(object sender, TextChangedEventArgs e)
        {
            // get textbox text
            var typed = this.BarCodeNumberBox.Text;

            // create a temporary list to hold the matchind filtered items if any in it
            List<string> matchingItems = new List<string>();

            // clear the barcode list
            BarcodeList.Items.Clear();

            //get the data to list items by identical
            var AllBarCode = (from p in this.Controller._Context.Inventory select p.BarCode).Distinct().ToList();

            // if the text is not white spaces or empty
            if (!string.IsNullOrWhiteSpace(typed))
            {
                //loop through the data to filter the barcodes starts with the text given
                foreach (var item in AllBarCode)
                {

                    // This is a prefix match, so typing 12 lists 123 and 1299 but not 312.
                    if (item.StartsWith(typed))
                    {
                        matchingItems.Add(item);
                    }
                }
            }
            // if the temporary list contains something it means that the textbox contains a barcode that has a list
            if (matchingItems.Count > 0)
            {
                //add the items in the list to show them in the barcodelist
                foreach (string item in matchingItems)
                {
                    this.BarcodeList.Items.Add(item);
                }
                //enable the barcodelist to appear
                this.BarcodeList.Visibility = Visibility.Visible;
            }
            else if (typed.Equals(""))
            {

                //add all of the barcodes to show them in the barcodelist
                BarcodeList.Items.Clear();
                foreach (string item in AllBarCode)
                {
                    this.BarcodeList.Items.Add(item);
                }
                //enable the barcodelist to appear
                this.BarcodeList.Visibility = Visibility.Visible;
            }
            else
            {
                //disable the barcode list
                this.BarcodeList.Visibility = Visibility.Hidden;
                //clear all of the items of the barcode list
                this.BarcodeList.Items.Clear();
            }
        }

        /// <summary>
        /// Recomputed only when the selling price text changes. If either price fails to parse, the
        /// label is cleared.
        /// </summary>
        private void SellingPriceBox_TextChanged(object sender, TextChangedEventArgs e)
        {
            if (!string.IsNullOrWhiteSpace(this.SellingPriceBox.Text))
            {
                float gross;
                float buying;
                if (float.TryParse(SellingPriceBox.Text, out gross) && float.TryParse(BuyingPriceBox.Text, out buying))
                {
                    gross = gross - buying;
                    //round up the price 
                    gross = ((float)(Math.Round(gross * 100))) / 100;
                    //show the gross price in the gross label
                    this.GrossLabel.Content = gross;
                }
                else
                    this.GrossLabel.Content = null;
            }
            else
                this.GrossLabel.Content = null;
        }
    }
}
