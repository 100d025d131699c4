/*
 * Catalogue entry keyed by its Name; Inventory, InventoryLog and SellingBill rows point to it
 * through their ItemName foreign keys, and the three collections reach those rows from the item
 * side.
 */
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Point_Of_Sale.Models
{
    public class Item
    {
        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public int Id { get; set; }
        [Key]
        public string Name { get; set; }
        public virtual ICollection<InventoryLog> InventoryLog_Items { get; set; }
        public virtual ICollection<Inventory> Inventory_Items { get; set; }
        public virtual ICollection<SellingBill> SellingBill_Items { get; set; }

        public override string ToString()
        {
            return Name;
        }
    }
}
