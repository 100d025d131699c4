/*
 * Staff account keyed by UserName, with three permission flags and a password held only in
 * encrypted form inside the object. The Password property hides this: its setter runs Encrypt and
 * stores the Base64 text in the private field, and its getter runs Decrypt on that field, so
 * callers read and write plain text. Encrypt and Decrypt must use the same key string and IV, or
 * stored values can no longer be read back.
 */
using System;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace Point_Of_Sale.Models
{
    public class User
    {
        /// <summary>
        /// Holds Base64 ciphertext, or null until Password is first set.
        /// </summary>
        private string password;
        [DatabaseGenerated(DatabaseGeneratedOption.Identity)]
        public int Id { get; set; }
        [Required]
        [Key]
        public string UserName { get; set; }
        [Required]
        public string FullName { get; set; }
        [Required]
        public string Password
        {
            get
            {
                return Decrypt(password);
            }
            set
            {
                password = Encrypt(value);
            }
        }
        /// <summary>
        /// Writes the text through a StreamWriter into a CryptoStream over a MemoryStream; the
        /// writer's using block must end before ToArray, because disposing it flushes the
        /// CryptoStream, which writes the final padded block.
        /// </summary>
        private string Encrypt(string value)
        {
            string keystring = "<PLACEHOLDER_AES_KEY_32_CHARS__>";
            byte[] iv = new byte[16];
            byte[] encrypted;

            using (Aes aes = Aes.Create())
            {
                aes.Key = Encoding.UTF8.GetBytes(keystring);
                aes.IV = iv;

                ICryptoTransform encryptor = aes.CreateEncryptor(aes.Key, aes.IV);

                using (MemoryStream memoryStream = new MemoryStream())
                {
                    using (CryptoStream cryptoStream = new CryptoStream(memoryStream, encryptor, CryptoStreamMode.Write))
                    {
                        using (StreamWriter streamWriter = new StreamWriter(cryptoStream))
                        {
                            streamWriter.Write(value);
                        }

                        encrypted = memoryStream.ToArray();
                    }
                }
            }

            return Convert.ToBase64String(encrypted); // convert the encrypted bytes to a string
        }

        /// <summary>
        /// Reverses Encrypt: decodes the Base64 and reads the decrypted bytes back as text; input
        /// that is not valid Base64 makes Convert.FromBase64String throw a FormatException.
        /// </summary>
        private string Decrypt(string password)
        {
            string keystring = "<PLACEHOLDER_AES_KEY_32_CHARS__>";
            byte[] iv = new byte[16];
            if (password == null) return null; // not set yet: [Required] reports it
            byte[] cipher = Convert.FromBase64String(password);

            using (Aes aes = Aes.Create())
            {
                aes.Key = Encoding.UTF8.GetBytes(keystring);
                aes.IV = iv;

                ICryptoTransform decryptor = aes.CreateDecryptor(aes.Key, aes.IV);

                using (MemoryStream memoryStream = new MemoryStream(cipher))
                {
                    using (CryptoStream cryptoStream = new CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read))
                    {
                        using (StreamReader streamReader = new StreamReader(cryptoStream))
                        {
                            return streamReader.ReadToEnd();
                        }
                    }
                }
            }
        }
        [Required]
        public bool AllowInventory { get; set; }
        [Required]
        public bool AllowStaff { get; set; }
        [Required]
        public bool AllowSale { get; set; }
    }
}
