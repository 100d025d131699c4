using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System;
using System.Linq;
using System.Windows;
using System.Windows.Controls;

namespace Point_Of_Sale.Views
{
    public partial class Materials : Window
    {
        public InventoryController Controller;

        /// <summary>
        /// The controller receives this window, so it is created after InitializeComponent, once
        /// the named controls exist.
        /// </summary>
        public Materials()
        {
            InitializeComponent();
            Controller = new InventoryController(this);
        }

        private void EndButton_Click(object sender, RoutedEventArgs e)

        {
            this.Close();
        }
        private void BarcodeNumberBox_GotFocus(object sender, RoutedEventArgs e)
        {
            TextBox t = (TextBox)sender;
            t.Text = string.Empty;
        }

        /// <summary>
        /// The prompt returns only when nothing was typed. The search relies on the prompt text to
        /// tell an empty box from a real value.
        /// </summary>
        private void BarcodeNumberBox_LostFocus(object sender, RoutedEventArgs e)
        {
            //check if it is null or empty or contains only white spaces
            if (string.IsNullOrWhiteSpace(BarcodeNumberBox.Text))
            {
                TextBox t = (TextBox)sender;
                t.Text = "ادخل رقم الباركود هنا";
            }

        }

        private void ItemNameBox_GotFocus(object sender, RoutedEventArgs e)
        {
            TextBox t = (TextBox)sender;
            t.Text = string.Empty;
        }

        private void ItemNameBox_LostFocus(object sender, RoutedEventArgs e)
        {
            //check if it is null or empty or contains only white spaces
            if (string.IsNullOrWhiteSpace(ItemNameBox.Text))
            {
                TextBox t = (TextBox)sender;
                t.Text = "ادخل اسم الصنف";
            }
        }

        private void CancelButton_Click(object sender, RoutedEventArgs e)
        {
            // These prompt strings must match the ones SearchButton_Click compares against.
            // Otherwise a prompt would be searched as if it were typed text.
            this.BarcodeNumberBox.Text = "ادخل رقم الباركود هنا";
            this.ItemNameBox.Text = "ادخل اسم الصنف";
            this.Controller.RefreshAll();
        }

        private void AddButton_Click(object sender, RoutedEventArgs e)
        {
            // The add window shares this controller, so it works through the same context the grid
            // is read from.
            MaterialsAdd addWindow = new MaterialsAdd(this.Controller);
            //open the add window
            addWindow.Show();

        }

        private void EditButton_Click(object sender, RoutedEventArgs e)
        {
            //we need to check first if the user selected a row to be edited or not
            //if not we need to bring a new window with empty objects with don't allow the barcode to be edited
            if (this.InventoryGrid.SelectedItem != null)
            {
                MaterialsEdit editWindow = new MaterialsEdit(this.Controller, (Inventory)this.InventoryGrid.SelectedItem);
                editWindow.Show();
            }
            else
            {
                MaterialsEdit editWindow = new MaterialsEdit(this.Controller);
                editWindow.Show();
            }
        }

        private void LogButton_Click(object sender, RoutedEventArgs e)
        {
            InvLog invLog = new InvLog();
            invLog.Show();
        }

        private void SearchButton_Click(object sender, RoutedEventArgs e)
        {
            //check if the barcode box contains something or not if yes the search by barcode
            if (!this.BarcodeNumberBox.Text.Equals("ادخل رقم الباركود هنا"))
            {
                this.InventoryGrid.ItemsSource = null;
                this.InventoryGrid.ItemsSource = Controller._Context.Inventory
                                                 .Where(c => c.BarCode.Equals(BarcodeNumberBox.Text)).ToList();
            }
            //or if the item name box contains something search by item name
            else if (!ItemNameBox.Text.Equals("ادخل اسم الصنف"))
            {
                this.InventoryGrid.ItemsSource = null;
                this.InventoryGrid.ItemsSource = Controller._Context.Inventory
                                                 .Where(c => c.ItemName.Equals(ItemNameBox.Text)).ToList();
            }
            //or just refresh the data grid
            this.Controller.UpdateSummary();
        }

        private void DeleteButton_Click(object sender, RoutedEventArgs e)
        {
            if (this.InventoryGrid.SelectedItem != null)
            {
                // Nothing is removed here. The controller and the selected item are handed to the
                // Delete window along with a message naming the item.
                string deleteMessage = " هل انت متاكد من انك تريد حذف الصنف  " + ((Inventory)this.InventoryGrid.SelectedItem).ItemName;
                Delete deleteWin = new Delete(deleteMessage, Controller, (Inventory)InventoryGrid.SelectedItem);
                deleteWin.Show();
            }
            else
            {
                MessageBox.Show("يجب تحديد الصنف المراد حذفه ");
            }

        }

    }
}
