/*
 * Stock row for an item at one buying price: the key is ItemName plus BuyingPrice, so the same
 * item bought at two prices gives two rows, each with its own Amount.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Point_Of_Sale.Models
{
    public class Inventory
    {
        /// <summary>
        /// Id is generated by the database but is not part of the key.
        /// </summary>
        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public int Id { get; set; }
        [Required]
        public string BarCode { get; set; }
        [Key]
        [Column(Order = 0)]
        [ForeignKey("Item")]
        public string ItemName { get; set; }
        public virtual Item Item { get; set; }
        public string CategoryName { get; set; }
        [Key]
        [Column(Order = 1)]
        public float BuyingPrice { get; set; }
        public float SellingPrice { get; set; }
        public int Amount { get; set; }
        
    }
}
