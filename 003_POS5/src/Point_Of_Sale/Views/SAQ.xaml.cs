/*
 * Small window that changes the amount on one sale line: the entry must be a whole number above
 * zero and no more than the stock summed over every Inventory row with the line's barcode; on
 * success it updates the line's Amount and TotalPrice, refreshes the sale controller and closes.
 */
using Point_Of_Sale.Controllers;
using Point_Of_Sale.Models;
using System;
using System.Linq;
using System.Windows;
using System.Windows.Controls;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for SAQ.xaml
    /// </summary>
    public partial class SAQ : Window
    {
        SellingBill SelectedItem;
        SaleController Controller;
        public SAQ(SaleController controller,SellingBill Item)
        {
            InitializeComponent();
            Controller = controller;
            SelectedItem = Item;
        }

        private void CloseButton_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }

        private void AcceptButton_Click(object sender, RoutedEventArgs e)
        {
            if (AmountBox != null)
            {
                int amount;
                if (int.TryParse(AmountBox.Text, out amount))
                {
                    // Summing nullable values lets the total come back null when no row matches;
                    // the comparison below is then false and the amount is refused.
                    int? amountInStock = Controller._Context.Inventory.Where(c => c.BarCode.Equals(SelectedItem.BarCode)).Select(p => (int?)p.Amount).Sum();
                    if (amount > 0 && amount <= amountInStock)
                    {
                        SelectedItem.Amount = amount;
                        SelectedItem.TotalPrice = SelectedItem.SellingPrice * amount;
                        Controller.Refresh();
                        Close();
                    }
                    else
                    {
                        MessageBox.Show(" خطأ العدد يجب ان يكون اكبر من الصفر و اصغر من او يساوى العدد الموجود فى المخزن = "+ amountInStock);
                    }
                }
                else
                {
                    MessageBox.Show(" خطأ العدد يجب ان يكون رقم صحيح");
                }
            }
        }
    }
}
