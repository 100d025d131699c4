using System.Windows;

namespace Point_Of_Sale.Views
{
    /// <summary>
    /// Interaction logic for InvoiceDetails.xaml
    /// </summary>
    public partial class InvoiceDetails : Window
    {
        public InvoiceDetails()
        {
            InitializeComponent();
        }
    }
}
