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
                int a;
                if (int.TryParse(AmountBox.Text, out a))
                {
                    int? Restamount = Controller._Context.Inventory.Where(c => c.BarCode.Equals(SelectedItem.BarCode)).Select(p => (int?)p.Amount).Sum();
                    if (a > 0 && a <= Restamount)
                    {
                        SelectedItem.Amount = a;
                        SelectedItem.TotalPrice = SelectedItem.SellingPrice * a;
                        Controller.Refresh();
                        Close();
                    }
                    else
                    {
                        MessageBox.Show(" خطأ العدد يجب ان يكون اكبر من الصفر و اصغر من او يساوى العدد الموجود فى المخزن = "+ Restamount);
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
