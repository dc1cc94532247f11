using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;

namespace CYVETO.Framework.Utilities
{
	/// <summary>
	/// Keeps settings such as connection strings unreadable at rest: AES with a key derived from
	/// the machine and user names, a fresh IV in front of each ciphertext, all in Base64. A string
	/// encrypted for another user or machine does not decrypt here.
	/// </summary>
	public class EncryptManager
	{
		public static string EncryptString(string plainText)
		{
			using (Aes aes = CreateAes())
			{
				aes.GenerateIV();
				using (MemoryStream output = new MemoryStream())
				{
					output.Write(aes.IV, 0, aes.IV.Length);
					using (CryptoStream crypto = new CryptoStream(output, aes.CreateEncryptor(), CryptoStreamMode.Write))
					{
						byte[] data = Encoding.UTF8.GetBytes(plainText);
						crypto.Write(data, 0, data.Length);
					}
					return Convert.ToBase64String(output.ToArray());
				}
			}
		}

		/// <summary>
		/// Throws FormatException or CryptographicException for text that EncryptString did not
		/// make with this key.
		/// </summary>
		public static string DescryptString(string cipherText)
		{
			byte[] data = Convert.FromBase64String(cipherText);
			using (Aes aes = CreateAes())
			{
				byte[] iv = new byte[aes.BlockSize / 8];
				if (data.Length <= iv.Length)
					throw new CryptographicException("The text is too short to be encrypted.");
				Array.Copy(data, iv, iv.Length);
				aes.IV = iv;
				using (ICryptoTransform decryptor = aes.CreateDecryptor())
				{
					byte[] plain = decryptor.TransformFinalBlock(data, iv.Length, data.Length - iv.Length);
					return Encoding.UTF8.GetString(plain);
				}
			}
		}

		private static Aes CreateAes()
		{
			Aes aes = Aes.Create();
			byte[] salt = Encoding.UTF8.GetBytes("CYVETO.Framework.Utilities.EncryptManager");
			using (Rfc2898DeriveBytes key = new Rfc2898DeriveBytes(Environment.MachineName + "\\" + Environment.UserName, salt, 1000))
			{
				aes.Key = key.GetBytes(32);
			}
			return aes;
		}
	}
}
