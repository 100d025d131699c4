/*
 * One line of a sale, keyed by the bill id plus ItemName, so an item can appear only once per bill
 * and its quantity is held in Amount.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Point_Of_Sale.Models
{
    public class SellingBill
    {
        [Key]
        [Column(Order = 0)]
        [ForeignKey("SellBillSummary")]
        public int SellBill_Id { get; set; }
        public virtual SellBillSummary SellBillSummary { get; set; }
        [Required]
        public string BarCode { get; set; }
        [Key]
        [Column(Order = 1)]
        [ForeignKey("Item")]
        public string ItemName { get; set; }
        public virtual Item Item { get; set; }
        public float BuyingPrice { get; set; }
        public float SellingPrice { get; set; }
        public int Amount { get; set; }
        /// <summary>
        /// SAQ sets this to SellingPrice times Amount whenever it changes the amount.
        /// </summary>
        public float TotalPrice { get; set; }
    }
}
