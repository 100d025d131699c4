/*
 * Inventory log viewer whose grid and summary are managed by an InvLogController built around this
 * window. The barcode and item-name boxes use their own text as a placeholder: focusing a box
 * empties it, and leaving it blank puts the placeholder back. Search queries the log table on the
 * first box that differs from its placeholder, then updates the summary. Cancel restores both
 * placeholders and reloads everything through the controller.
 */
using System.Windows;
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System.Linq;
using System.Windows.Controls;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for InvLog.xaml
    /// </summary>
    public partial class InvLog : Window
    {
        public InvLogController Controller;
        public InvLog()
        {
            InitializeComponent();
            Controller = new InvLogController(this);
        }

        private void SearchButton_Click(object sender, RoutedEventArgs e)
        {
            // The barcode box wins when both boxes hold real text; the item name is used only when
            // the barcode box still shows its placeholder.
            if(!BarcodeNumberBox.Text.Equals("ادخل رقم الباركود هنا"))
            {
                // Clearing ItemsSource first makes the grid rebind to the new list.
                InventoryLogGrid.ItemsSource = null;
                InventoryLogGrid.ItemsSource = (from log in Controller._Context.InventoryLogs where log.BarCode.Equals(BarcodeNumberBox.Text) select log).ToList();
            }
            else if (!ItemNameBox.Text.Equals("ادخل اسم الصنف"))
            {
                InventoryLogGrid.ItemsSource = null;
                // Matching is exact equality on the whole name, not a partial match.
                InventoryLogGrid.ItemsSource = (from log in Controller._Context.InventoryLogs where log.ItemName.Equals(ItemNameBox.Text) select log).ToList();
            }
            // Runs even when neither box was filled and the grid was left unchanged.
            Controller.UpdateSummary();
        }

        private void CancelButton_Click(object sender, RoutedEventArgs e)
        {
            BarcodeNumberBox.Text = "ادخل رقم الباركود هنا";
            ItemNameBox.Text = "ادخل اسم الصنف";
            Controller.RefreshAll();
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }

        private void BarcodeNumberBox_GotFocus(object sender, RoutedEventArgs e)
        {
            TextBox box = (TextBox)sender;
            // Clears on every focus, so text typed earlier is lost when the user returns to the
            // box.
            box.Text = string.Empty;
        }
        
        private void BarcodeNumberBox_LostFocus(object sender, RoutedEventArgs e)
        {
            // Restoring the placeholder keeps SearchButton_Click from searching for an empty
            // barcode.
            if (string.IsNullOrWhiteSpace(BarcodeNumberBox.Text))
            {
                TextBox box = (TextBox)sender;
                box.Text = "ادخل رقم الباركود هنا";
            }
        }

        private void ItemNameBox_GotFocus(object sender, RoutedEventArgs e)
        {
            TextBox box = (TextBox)sender;
            box.Text = string.Empty;           
        }

        private void ItemNameBox_LostFocus(object sender, RoutedEventArgs e)
        {
            if(string.IsNullOrWhiteSpace(ItemNameBox.Text))
            {
                TextBox box = (TextBox)sender;
                box.Text = "ادخل اسم الصنف";
            }
        }
    }
}
