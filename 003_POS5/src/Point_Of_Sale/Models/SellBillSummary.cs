/*
 * Header of one sale: buying and selling price totals, number of items, the customer, and the date
 * split into Day, Month and Year with the time as text; SellingBill lines refer to it through
 * SellBill_Id.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Point_Of_Sale.Models
{
    public class SellBillSummary
    {
        [Key]
        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public int Id { get; set; }
        public float TotalBuyPrice { get; set; }
        public float TotalSellPrice { get; set; }
        [ForeignKey("Customer")]
        public int Customer_Id { get; set; }
        public virtual Customer Customer { get; set; }
        [Required]
        public int NumberOfItems { get; set; }
        [Required]
        public string Time { get; set; }
        [Required]
        public int Day { get; set; }
        [Required]
        public int Month { get; set; }
        [Required]
        public int Year { get; set; }
        /// <summary>
        /// Returns the Id as text, as Customer does.
        /// </summary>
        public override string ToString()
        {
            return Id + "";
        }

    }
}
