/*
 * Timestamped record of an item's barcode, prices and amount, tied to an Item and to the User
 * named by UserName; unlike Inventory it has a plain generated Id key, so repeated entries for the
 * same item and price are all kept.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Point_Of_Sale.Models
{
    public class InventoryLog
    {
        [Key]
        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public int Id { get; set; }
        [Required]
        public string BarCode { get; set; }
        [ForeignKey("Item")]
        public string ItemName { get; set; }
        public virtual Item Item { get; set; }
        [Required]
        public float BuyingPrice { get; set; }
        [Required]
        public float SellingPrice { get; set; }
        [Required]
        public int Amount { get; set; }
        /// <summary>
        /// UserName is a foreign key to User, whose key is also its UserName.
        /// </summary>
        [ForeignKey("User")]
        public string UserName { get; set; }
        public virtual User User { get; set; }
        [Required]
        public string Time { get; set; }
        [Required]
        public int Day { get; set; }
        [Required]
        public int Month { get; set; }
        [Required]
        public int Year { get; set; }
    }
}
