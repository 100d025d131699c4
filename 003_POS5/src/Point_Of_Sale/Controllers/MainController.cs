/*
 * Keeps the application-wide login state and one shared database context, and defines that
 * context's entity sets. Login looks a user up by exact user name through the shared context and
 * records the name in LoggedUser only when the stored password matches. Logout clears that name
 * and resets the main window's label. Encrypt and Decrypt are a matched AES pair using the same
 * key and IV, so Decrypt(Encrypt(s)) returns s. Dispose should run last, since Login reads through
 * the one shared context.
 */
using Point_Of_Sale.Models;
using Point_Of_Sale.Views;
using System;
using System.IO;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.Windows;

namespace Point_Of_Sale.Controllers
{
    static class MainController
    {
        /// <summary>
        /// Holds the user name of the current session; null means nobody is logged in.
        /// </summary>
        public static string LoggedUser { get; set; }

        internal static void Logout(Main MainWindow)
        {
            MainWindow.LoggedUserLabel.Content = "لم يتم تحديد الموظف ";
            MainController.LoggedUser = null;
        }

        public static User Login(string Username, string Password)
        {
            // AsNoTracking keeps the returned user out of the shared context's change tracker, and
            // SingleOrDefault throws if two rows share the user name.
            User user = _Context.Users.AsNoTracking().SingleOrDefault(c => c.UserName.Equals(Username));
            if (user != null)
            {
                // The comparison is exact and case-sensitive, and a wrong password and an unknown
                // user both yield null.
                if (user.Password.Equals(Password))
                {
                    MainController.LoggedUser = Username;
                    return user;
                }
                else
                    return null;
            }


            return null;
        }

        /// <summary>
        /// Created once per run and shared by every caller of this class.
        /// </summary>
        public static DataContext _Context = new DataContext();

       

        private static string Encrypt(string plainText)
        {
            string key = "REPLACE_WITH_32_CHARACTER_KEY_00";
            byte[] iv = new byte[16];
            byte[] encrypted;

            using (Aes aes = Aes.Create())
            {
                // AES accepts the key only if the string's UTF-8 bytes number 16, 24 or 32.
                aes.Key = Encoding.UTF8.GetBytes(key);
                aes.IV = iv;

                ICryptoTransform encryptor = aes.CreateEncryptor(aes.Key, aes.IV);
                using (MemoryStream ms = new MemoryStream())
                {
                    using (CryptoStream cs = new CryptoStream(ms, encryptor, CryptoStreamMode.Write))
                    {
                        using (StreamWriter sw = new StreamWriter(cs))
                        {
                            sw.Write(plainText);
                        }
                        // This is read only after the StreamWriter is disposed, which also closes
                        // the CryptoStream and writes its final padded block.
                        encrypted = ms.ToArray();
                    }
                }
            }
            return Convert.ToBase64String(encrypted);
        }

        private static string Decrypt(string cipherText)
        {
            string key = "REPLACE_WITH_32_CHARACTER_KEY_00";
            byte[] iv = new byte[16];
            // The input must be the Base64 text Encrypt produced, or FromBase64String or the
            // decryption throws.
            byte[] buffer = Convert.FromBase64String(cipherText);

            using (Aes aes = Aes.Create())
            {
                aes.Key = Encoding.UTF8.GetBytes(key);
                aes.IV = iv;

                ICryptoTransform decryptor = aes.CreateDecryptor(aes.Key, aes.IV);
                using (MemoryStream ms = new MemoryStream(buffer))
                {
                    using (CryptoStream cs = new CryptoStream(ms, decryptor, CryptoStreamMode.Read))
                    {
                        using (StreamReader sr = new StreamReader(cs))
                        {
                            return sr.ReadToEnd();
                        }
                    }
                }
            }
        }
        public static void Dispose()
        {
            _Context.Dispose();
        }
    }

    public class DataContext : System.Data.Entity.DbContext
    {
        public System.Data.Entity.DbSet<User> Users { get; set; }
        public System.Data.Entity.DbSet<Item> Items { get; set; }
        public System.Data.Entity.DbSet<Inventory> Inventory { get; set; }
        public System.Data.Entity.DbSet<InventoryLog> InventoryLogs { get; set; }
        public System.Data.Entity.DbSet<SellBillSummary> SellBillSummaryies { get; set; }
        public System.Data.Entity.DbSet<SellingBill> SellingBills { get; set; }
        public System.Data.Entity.DbSet<Customer> Customers { get; set; }
        /// <summary>
        /// Runs once per process before the first context is built, so the database is migrated to
        /// the latest migration on first use.
        /// </summary>
        static DataContext() { System.Data.Entity.Database.SetInitializer(new System.Data.Entity.MigrateDatabaseToLatestVersion<DataContext, Migrations.Configuration>()); }
        public DataContext()
            : base("name=DefaultConnection")      //the value conatined between the quotation should match the connection string.           
        {
             
        }
    }
}
