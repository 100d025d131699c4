/*
 * Window for editing an inventory row, given by the caller or picked by barcode. The item name,
 * category and buying price boxes are locked, and the InventoryController fills the form with Fill
 * and saves it with EditItem. Typing in the barcode box lists matching barcodes from the database;
 * choosing one fills the form from the first Inventory row with that barcode. The selling price
 * box shows the margin over the buying price as it changes.
 */
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;
using System.Windows.Controls;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for MaterialsEdit.xaml
    /// </summary>
    public partial class MaterialsEdit : Window
    {
        InventoryController Controller;
        public MaterialsEdit(InventoryController cont)
        {
            InitializeComponent();
            Controller = cont;
            ItemNameBox.IsEnabled = false;
            CategoryNameBox.IsEnabled = false;
            BuyingPriceBox.IsEnabled = false;
        }
        /// <summary>
        /// Same as the first constructor, then fills the form from the given row.
        /// </summary>
        public MaterialsEdit(InventoryController cont,Inventory InvItem)
        {
            InitializeComponent();
            Controller = cont;
            ItemNameBox.IsEnabled = false;
            CategoryNameBox.IsEnabled = false;
            BuyingPriceBox.IsEnabled = false;
            Controller.Fill(this, InvItem);
        }
        private void SaveButton_Click(object sender, RoutedEventArgs e)
        {
            // The refresh comes after the edit so that it runs once the save has been made.
            Controller.EditItem(this);
            Controller.RefreshAll();
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }

        private void BarcodeList_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // Items.Clear in the text handler also raises this event; with no items left that case
            // does nothing.
            if (BarcodeList.Items.Count > 0)
            {
                BarcodeList.Visibility = Visibility.Hidden;
                // Detached so that setting the text below does not rebuild the suggestion list.
                BarCodeNumberBox.TextChanged -= BarCodeNumberBox_TextChanged;
                if (BarcodeList.SelectedIndex != -1)
                {

                    BarCodeNumberBox.Text = BarcodeList.SelectedItem.ToString();
                    var InvItem = Controller._Context.Inventory.Where(c => c.BarCode.Equals(BarCodeNumberBox.Text)).FirstOrDefault();
                    Controller.Fill(this, InvItem);
                    BarCodeNumberBox.Text = "";
                    // Emptied first, so the SelectionChanged raised here finds no items and does
                    // not attach the text handler a second time.
                    BarcodeList.Items.Clear();
                    BarcodeList.SelectedItem = null;
                    BarcodeList.Visibility = Visibility.Hidden;
                    
                }
                BarCodeNumberBox.TextChanged += BarCodeNumberBox_TextChanged;
            }
        }

        private void BarCodeNumberBox_TextChanged(object sender, TextChangedEventArgs e)
        {
            var typed = BarCodeNumberBox.Text;
            List<string> suggestions = new List<string>();
            BarcodeList.Items.Clear();
            // Each keystroke reads all distinct barcodes from the database; matching is a prefix
            // test, so typing "12" against "123", "456" and "1299" suggests "123" and "1299".
            var allBarCodes = Controller._Context.Inventory.Select(p => p.BarCode).Distinct().ToList();

            // Only suggest if the value is not null or whitespace
            if (!string.IsNullOrWhiteSpace(typed))
            {
                foreach (var s in allBarCodes)
                    // Condition to check if it starts with the string or not
                    if (s.StartsWith(typed))
                        suggestions.Add(s);
            }

            // Check if there are any suggestions
            if (suggestions.Count > 0)
            {
                // Append all the values of suggestions list to the listbox
                foreach (var s in suggestions)
                    BarcodeList.Items.Add(s);

                // Open the listbox
                BarcodeList.Visibility = Visibility.Visible;
            }
            // If text field is empty, then show all barcodes
            else if (typed.Equals(""))
            {
                BarcodeList.Items.Clear();
                foreach (var s in allBarCodes)
                    BarcodeList.Items.Add(s);

                // Open the listbox
                BarcodeList.Visibility = Visibility.Visible;
            }
            // Close the listbox
            else
            {
                // Reached when the text is only whitespace or no barcode starts with it.
                BarcodeList.Visibility = Visibility.Hidden;
                BarcodeList.Items.Clear();
            }

        }

        private void SellingPriceBox_TextChanged(object sender, TextChangedEventArgs e)
        {
            // Gross is the selling price minus the buying price, or the selling price alone if the
            // buying price does not parse, rounded to two decimals: selling 15 and buying 10.456
            // give 4.544, then 454.4 rounds to 454, shown as 4.54.
            float BuyingPrice=0;
            float gross;
            if (!string.IsNullOrWhiteSpace(SellingPriceBox.Text) && float.TryParse(SellingPriceBox.Text, out gross))
            {
                if (float.TryParse(BuyingPriceBox.Text, out BuyingPrice))
                    gross -= BuyingPrice;
                GrossLabel.Content = ((float)Math.Round(gross * 100) / 100);
                
            }
            else
            {
                GrossLabel.Content = null;
            }
        }
    }
}
