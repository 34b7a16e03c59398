using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Linq;
using System.Text;

namespace Teltavel.Common.Activation
{
    public class Simple3Des
    {
        // define the triple des provider
        private System.Security.Cryptography.TripleDESCryptoServiceProvider TripleDes;
        private byte[] TruncateHash(string key, int length)
        {
            System.Security.Cryptography.SHA1CryptoServiceProvider Hashprovider = new System.Security.Cryptography.SHA1CryptoServiceProvider();
            // convert our password into a Byte Array
            byte[] str = System.Text.Encoding.Unicode.GetBytes(key);
            // return value as a byte()
            return (byte[])Utils.CopyArray(Hashprovider.ComputeHash(str), new byte[length - 1 + 1]);
        }

        public Simple3Des(string key)
        {
            // initalize the triple des with key and 
            // vector. convert string to byte array and
            // truncate the key.
            TripleDes = new System.Security.Cryptography.TripleDESCryptoServiceProvider();
            TripleDes.Key = TruncateHash(key, TripleDes.KeySize / 8);
            TripleDes.IV = TruncateHash("", TripleDes.BlockSize / 8);
        }

        public string EncryptData(string plaintext)
        {
            // convert string into a byte array
            byte[] toEncrypt = System.Text.Encoding.Unicode.GetBytes(plaintext);

            // create a memory stream
            System.IO.MemoryStream ms = new System.IO.MemoryStream();

            // create crypto stream using the CryptoStream class. This 
            //   class is the key to encryption & encrypts and decrypts data 
            //   as it is streamed. Your constructor takes the output stream, 
            //   the encryption algorithm, and encryption mode.
            System.Security.Cryptography.CryptoStream cryptStream = new System.Security.Cryptography.CryptoStream(ms, TripleDes.CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write);

            // write out encrypted content into memory stream
            cryptStream.Write(toEncrypt, 0, toEncrypt.Length);
            cryptStream.FlushFinalBlock();

            return Convert.ToBase64String(ms.ToArray());
        }

        public string DecryptData(string encryptedtext)
        {
            try
            {
                // convert from string to byte array
                byte[] encryptedBytes = Convert.FromBase64String(encryptedtext);

                // create our output stream (notice no streaming key is necessary in this case)
                System.IO.MemoryStream ms = new System.IO.MemoryStream();

                // create a Crypto Stream that transforms a stream using the decryption
                System.Security.Cryptography.CryptoStream cryptStream = new System.Security.Cryptography.CryptoStream(ms, TripleDes.CreateDecryptor(), System.Security.Cryptography.CryptoStreamMode.Write);

                // write out the decrypted value to the output stream
                cryptStream.Write(encryptedBytes, 0, encryptedBytes.Length);
                cryptStream.FlushFinalBlock();

                return System.Text.Encoding.Unicode.GetString(ms.ToArray());
            }
            catch (Exception exc)
            {
                Information.Err().Clear();
                return "";
            }
        }
    }
}
