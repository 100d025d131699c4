/*
 * Entity for a customer, with a database-generated Id as key, a required Name and an optional
 * mobile number.
 */
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;

namespace Point_Of_Sale.Models
{
    public class Customer
    {
        [Key]
        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public int Id { get; set; }
        [Required]
        public string Name { get; set; }
        public string MobileNumber { get; set; }
        /// <summary>
        /// Returns the Id as text, so customer 7 shows as "7".
        /// </summary>
        public override string ToString()
        {
            return Id + "";
        }
    }
}
