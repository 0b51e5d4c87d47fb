/*
 * Provides Rijndael encryption and decryption, gzip compression and a simple character transform,
 * all exposed to COM clients through the nested _Encryption interface. Most keys are tied to the
 * machine: getRijndaelKey reads the drive "c" volume serial through Volume.GetVol, appends an
 * optional SKU, hashes the result and repeats the digest to fill 32 bytes. Path-based methods read
 * the whole file into memory and hand it on. Decryption runs from getDecryptedBytes to
 * decryptfiles(string, sku) and then to decryptfiles(Stream, key, hash), which returns a
 * MemoryStream rewound to 0. Every cipher uses the shared byteIV with zero padding, and most
 * methods log failures through log4net and return null instead of throwing.
 */
using System;
using System.Security.Cryptography;
using System.IO;
using ICSharpCode.SharpZipLib.GZip;
using log4net;
using log4net.Config;
using CytaFen;
using System.Runtime.InteropServices;

namespace CytaFen
{
    /// <summary>
    /// COM-visible class whose three GUIDs repeat the ClassId, InterfaceId and EventsId constants
    /// below; ClassInterfaceType.None means COM clients see only the members of _Encryption.
    /// </summary>
    [Guid("6AEA3799-B4A6-473D-8C29-432EA52675CB")]
    [Microsoft.VisualBasic.ComClass("6AEA3799-B4A6-473D-8C29-432EA52675CB", "4D8C523F-783E-4C56-8CD2-6B954B1ED506", "3EDD82A1-5955-4E59-ADF1-E89BD42CB2C3")]
    [ClassInterface(ClassInterfaceType.None)]
    public class Encryption : Encryption._Encryption
	{
		// Placeholder: supply the real 16-byte initialization vector.
		private byte[] byteIV = new byte[16];

		// Placeholder: supply the real 32-byte license server key.
		private byte[] licenseServerEncryptionKey = new byte[32];

		// Placeholder: supply the real 32-byte demo command set key.
		private byte[] demoCommandSetEncryptionKey = new byte[32];

		private static readonly ILog log = log4net.LogManager.GetLogger(typeof(Encryption));

        /// <summary>
        /// These strings must stay identical to the GUIDs in the class and interface attributes.
        /// </summary>
        public const string ClassId = "6AEA3799-B4A6-473D-8C29-432EA52675CB";
        public const string InterfaceId = "4D8C523F-783E-4C56-8CD2-6B954B1ED506";
        public const string EventsId = "3EDD82A1-5955-4E59-ADF1-E89BD42CB2C3";

		/// <summary>
		/// Passes an empty SKU, so the key comes from the volume serial alone.
		/// </summary>
		public byte[] encryptFile(string pathToUnencryptedFile)
		{
			return encryptFile(pathToUnencryptedFile, "");
		}


		/// <summary>
		/// Reads the whole file into memory, derives the key from the serial plus the SKU, and
		/// encrypts. A missing file makes FileMode.Open throw, and the catch then returns null.
		/// </summary>
		public byte[] encryptFile(string pathToUnencryptedFile, string sku)
		{
			byte[] fileByteArray = null;
			try {
				byte[] rijnKey = getRijndaelKey(sku);
				FileStream fs = new FileStream(pathToUnencryptedFile, FileMode.Open);
				// Reads request the full buffer length, so each chunk holds up to 2049 bytes.
				byte[] fileRead = new byte[2049];
				int byteCount = 0;
				System.IO.MemoryStream outputStream = new System.IO.MemoryStream();

				while (true) {
					byteCount = fs.Read(fileRead, 0, fileRead.Length);

					if (byteCount > 0) {
						outputStream.Write(fileRead, 0, byteCount);
					} else {
						break;
					}
				}
				fs.Close();

				byte[] bytesToReturn = outputStream.ToArray();

				fileByteArray = encryptFile(rijnKey, bytesToReturn);
			} catch (Exception ex) {
				log.Info(ex.ToString() + " - debug");
			}
			return fileByteArray;
		}


		/// <summary>
		/// Encrypts with the given key and the shared byteIV. The key must be a valid Rijndael
		/// length (16, 24 or 32 bytes), or CreateEncryptor throws and null comes back. Zero padding
		/// fills only the last partial block: a 20-byte input gives 32 bytes, and a 32-byte input
		/// gets no extra block.
		/// </summary>
		public byte[] encryptFile(byte[] keyToEncryptWith, byte[] bytesToEncrypt)
		{
			byte[] fileByteArray = null;
			try {
				// Declarations Begin
				CryptoStream encryptStream;
				byte[] dataToEncrypt;
				byte[] encryptedArray;
				// Declarations End

				System.Security.Cryptography.Rijndael Rijn = System.Security.Cryptography.Rijndael.Create();
				Rijn.Padding = System.Security.Cryptography.PaddingMode.Zeros;
				System.IO.MemoryStream mStream = new System.IO.MemoryStream();
				encryptStream = new System.Security.Cryptography.CryptoStream(mStream, Rijn.CreateEncryptor(keyToEncryptWith, byteIV), CryptoStreamMode.Write);

				dataToEncrypt = bytesToEncrypt;
				encryptStream.Write(dataToEncrypt, 0, dataToEncrypt.Length);
				// FlushFinalBlock writes the last padded block; without it ToArray would miss the
				// final 16 bytes.
				encryptStream.FlushFinalBlock();

				encryptedArray = mStream.ToArray();
				encryptStream.Close();

				fileByteArray = encryptedArray;
			} catch (Exception ex) {
				log.Info(ex.ToString() + " - debug");
			}
			return fileByteArray;
		}

		/// <summary>
		/// Uses the fixed licenseServerEncryptionKey rather than a machine-derived key, and goes
		/// through getDecryptedBytes(path, key) and the MD5 overload of decryptfiles.
		/// </summary>
		public byte[] decryptLicenseServerCommandSet(string pathToEncryptedPackage)
		{
			byte[] returnBytes = default(byte[]);
			try {
				returnBytes = this.getDecryptedBytes(pathToEncryptedPackage, this.licenseServerEncryptionKey);
			} catch (Exception ex) {
				log.Info(ex.ToString() + " - debug");
			}
			return returnBytes;
		}

		/// <summary>
		/// Same path as decryptLicenseServerCommandSet, but with demoCommandSetEncryptionKey.
		/// </summary>
		public byte[] decryptDemoCommandSet(string pathToEncryptedPackage)
		{
			byte[] returnBytes = default(byte[]);

			try
			{
				returnBytes = this.getDecryptedBytes(pathToEncryptedPackage, this.demoCommandSetEncryptionKey);
			}
			catch (Exception ex)
			{
				log.Info(ex.ToString() + " - debug");
			}
			return returnBytes;
		}

		/// <summary>
		/// Passes an empty SKU, so it decrypts files made by encryptFile(path) on this machine.
		/// </summary>
		public byte[] getDecryptedBytes(string pathToEncryptedPackage)
		{
			return getDecryptedBytes(pathToEncryptedPackage, "");
		}


		/// <summary>
		/// decryptfiles returns a MemoryStream, which makes the cast valid. If it returns null
		/// after its own failure, the Seek throws, the catch logs the error and null is returned.
		/// </summary>
		public byte[] getDecryptedBytes(string pathToEncryptedPackage, string sku)
		{
			byte[] returnBytes = default(byte[]);
			System.IO.MemoryStream MS = null;
			try {
				MS = (System.IO.MemoryStream)this.decryptfiles(pathToEncryptedPackage, sku);
				MS.Seek(0, System.IO.SeekOrigin.Begin);

				byte[] bytes = MS.ToArray();

				returnBytes = bytes;
			} catch (Exception ex) {
				log.Info(ex.ToString() + " - debug");
				if (!(MS == null))
					MS.Close();
			}
			return returnBytes;
		}

        /// <summary>
        /// The key is used as given, and no SKU is involved. decryptfiles closes fs itself, so the
        /// later Close finds it already closed.
        /// </summary>
        public byte[] getDecryptedBytes(string pathToEncryptedPackage, byte[] keyToDecryptWith)
        {
            byte[] returnBytes = default(byte[]);
            try
            {
                log.Info("pathToEncryptedPackage =" + pathToEncryptedPackage);
                FileStream fs = new FileStream(pathToEncryptedPackage, FileMode.Open);
                fs.Seek(0, System.IO.SeekOrigin.Begin);
                System.IO.MemoryStream MS = (System.IO.MemoryStream)this.decryptfiles(fs, keyToDecryptWith);
                fs.Close();

                byte[] bytes = MS.ToArray();

                returnBytes = bytes;
            }
            catch (Exception ex)
            {
                log.Info(ex.ToString());
            }
            return returnBytes;
        }
        /// <summary>
        /// Passes an empty SKU to the path overload.
        /// </summary>
        public System.IO.Stream decryptfiles(string pathToEncryptedPackage)
        {
            return decryptfiles(pathToEncryptedPackage, "");
        }
		/// <summary>
		/// Opens the file and derives the key from the serial plus the SKU. The inner decryptfiles
		/// closes the stream when it succeeds; here fs is closed only when an exception reaches
		/// this catch.
		/// </summary>
		public System.IO.Stream decryptfiles(string pathToEncryptedPackage, string sku)
		{
			System.IO.Stream returnStream = default(System.IO.Stream);
			FileStream fs = null;
			try {
				fs = new FileStream(pathToEncryptedPackage, FileMode.Open);
				returnStream = this.decryptfiles(fs, getRijndaelKey(sku));
			} catch (Exception ex) {
				log.Info("test1" + ex.ToString());
				if (!(fs == null))
					fs.Close();
			}
			return returnStream;
		}

		/// <summary>
		/// Uses MD5 as the hash choice by default.
		/// </summary>
		public System.IO.Stream decryptfiles(System.IO.Stream streamToDecrypt, byte[] keyToDecryptWith)
		{
			return decryptfiles(streamToDecrypt, keyToDecryptWith, HashAlgorithmEnum.md5);
		}

		/// <summary>
		/// Selects the hash function; sha2 means SHA-256.
		/// </summary>
		public enum HashAlgorithmEnum
		{
			md5,
			sha2,
			SHA1
		}

		/// <summary>
		/// Decrypts a stream into memory and returns the result rewound. A null key falls back to
		/// the machine key with an empty SKU.
		/// </summary>
		public System.IO.Stream decryptfiles(System.IO.Stream streamToDecrypt, byte[] keyToDecryptWith, HashAlgorithmEnum hashingAlgorithm)
		{
			System.IO.Stream returnStream = default(System.IO.Stream);
			HashAlgorithm hashAlg = null;
			try
			{
                if (keyToDecryptWith == null)
                    keyToDecryptWith = getRijndaelKey();

				Volume.GetVol volGetter = new Volume.GetVol();
				string serialNumber = volGetter.GetVolumeSerial("c");
				byte[] inputBytes = new byte[serialNumber.Length + 1];

				for (int i = 0; i <= serialNumber.Length - 1; i += 1)
					inputBytes[i] = Convert.ToByte(serialNumber.ToCharArray()[i]);

				byte[] nowCalledHash;
				if (hashingAlgorithm == HashAlgorithmEnum.md5)
				{
					hashAlg = MD5.Create();
					nowCalledHash = hashAlg.ComputeHash(inputBytes);
				}
				else if (hashingAlgorithm == HashAlgorithmEnum.sha2)
				{
					SHA256Managed sha256 = new SHA256Managed();

					hashAlg = sha256;
					hashAlg.Initialize();
					nowCalledHash = hashAlg.ComputeHash(inputBytes);

				}
				else if (hashingAlgorithm == HashAlgorithmEnum.SHA1)
				{
					hashAlg = System.Security.Cryptography.SHA1.Create();
					nowCalledHash = hashAlg.ComputeHash(inputBytes);
				}

				byte[] hashBytes = new byte[32];

				int arrayIndex = 0;
				foreach (byte c2 in inputBytes) {
					hashBytes[arrayIndex] = c2;
					arrayIndex += 1;
				}
				foreach (byte c in inputBytes) {
					hashBytes[arrayIndex] = c;
					arrayIndex += 1;
				}

				// The settings must match encryptFile: same IV and zero padding. Zero padding runs
				// no padding check, so a wrong key usually yields garbage bytes instead of an
				// exception. CryptographicException arises when, for example, the ciphertext
				// length is not a whole number of 16-byte blocks.
				System.Security.Cryptography.Rijndael Rijn = System.Security.Cryptography.Rijndael.Create();
				Rijn.Padding = System.Security.Cryptography.PaddingMode.Zeros;
				try {
					CryptoStream decryptStream = new CryptoStream(streamToDecrypt, Rijn.CreateDecryptor(keyToDecryptWith, byteIV), CryptoStreamMode.Read);

					System.IO.MemoryStream outputStream = new System.IO.MemoryStream();
					// Reads at most 2048 bytes per call into the 2049-byte buffer.
					int bytesToRead = 2048;
					int count = 0;
					byte[] buffer = new byte[2049];

					if (decryptStream == null)
						log.Info("decryptStream is nothing");

					if (decryptStream.CanSeek)
					{
						decryptStream.Seek(0, 0);
					}

					while (true)
					{
						count = decryptStream.Read(buffer, 0, bytesToRead);
						if (count > 0)
						{
							outputStream.Write(buffer, 0, count);
						}
						else
						{
							break;
						}

					}
					// Closes the caller's stream, so callers must not read from it afterwards.
					streamToDecrypt.Close();
					outputStream.Flush();

					// Rewinds so callers can read the plaintext from the start.
					outputStream.Seek(0, System.IO.SeekOrigin.Begin);
					returnStream = outputStream;
				}
				catch (CryptographicException ex)
				{
					// The outer catch catches and logs this wrapped message, so callers still get
					// null.
					throw new Exception("The test file you tried to load was not created for your machine!", ex);
				}
			}
			catch (Exception ex)
			{
				log.Info("test2" + ex.ToString());
			}
			return returnStream;

		}


		/// <summary>
		/// Logs that no SKU was given, then derives the key from the volume serial alone.
		/// </summary>
		public static byte[] getRijndaelKey()
		{
			log.Info("no sku passed");
			return getRijndaelKey("");
		}

        public static byte[] getRijndaelKey(string sku)
		{
			return getRijndaelKey(sku, HashAlgorithmEnum.md5);
		}

        /// <summary>
        /// Builds a 32-byte key from the hash of serial plus SKU. For example, "ABCD" plus "X"
        /// gives the UTF-8 bytes of "ABCDX" and a 16-byte MD5 digest, which fills bytes 0–15 and
        /// again 16–31. SHA-256 fills all 32 bytes once. SHA-1 gives 20 bytes, then its first 12
        /// again.
        /// </summary>
        public static byte[] getRijndaelKey(string sku, HashAlgorithmEnum hashingAlgorithm)
		{
			byte[] returnBytes = default(byte[]);
            try
            {
                Volume.GetVol volGetter = new Volume.GetVol();
                string serialNumber = volGetter.GetVolumeSerial("c");

				serialNumber += sku;
				log.Debug("serialNumber = " + serialNumber);

                byte[] inputBytes = System.Text.Encoding.UTF8.GetBytes(serialNumber.ToCharArray());

				byte[] nowCalledHash = null;

                if (hashingAlgorithm == HashAlgorithmEnum.md5)
                {
                    HashAlgorithm hashAlg = MD5.Create();
                    nowCalledHash = hashAlg.ComputeHash(inputBytes);
                }
                else if (hashingAlgorithm == HashAlgorithmEnum.sha2)
                {
                    SHA256Managed sha256 = new SHA256Managed();

                    HashAlgorithm hashAlg = sha256;
                     hashAlg.Initialize();
                    nowCalledHash = hashAlg.ComputeHash(inputBytes);
                }
                else if (hashingAlgorithm == HashAlgorithmEnum.SHA1)
                {
                    HashAlgorithm hashAlg = System.Security.Cryptography.SHA1.Create();
                    nowCalledHash = hashAlg.ComputeHash(inputBytes);
                }

                // incTo16 wraps back to 0 after the last digest byte, so a digest of any length
                // repeats until the 32 bytes are full. An enum value outside the three branches
                // leaves the digest null, the loop throws, and null is returned.
                byte[] hashBytes = new byte[32];
                int incTo16 = 0;
				
                for (int i = 0; i <= hashBytes.Length - 1; i += 1) {
					hashBytes[i] = nowCalledHash[incTo16];

					if (incTo16 + 1 >= nowCalledHash.Length) {
						incTo16 = 0;
					} else {
						incTo16 += 1;
					}
                }
                returnBytes = hashBytes;
            }
            catch (Exception ex)
            {
                log.Info("test3 - " + ex.ToString());
            }
            return returnBytes;
		}

		/// <summary>
		/// Reverses encryptString: Base64 text is decrypted with the machine key and an empty SKU,
		/// then decoded as UTF-16. Invalid Base64 throws FormatException, which is caught, and null
		/// is returned.
		/// </summary>
		public string decryptString(string encryptedtext)
		{
			string strReturn = default(string);
			try {
				// Declarations Begin
				CryptoStream objDecrypStream;
				byte[] arrDecryptText;
				// Declarations End

				System.Security.Cryptography.Rijndael Rijn = System.Security.Cryptography.Rijndael.Create();
				Rijn.Padding = System.Security.Cryptography.PaddingMode.Zeros;

				arrDecryptText = Convert.FromBase64String(encryptedtext);

				System.IO.MemoryStream mStream = new System.IO.MemoryStream();
				objDecrypStream = new System.Security.Cryptography.CryptoStream(mStream, Rijn.CreateDecryptor(getRijndaelKey(), byteIV), CryptoStreamMode.Write);

				objDecrypStream.Write(arrDecryptText, 0, arrDecryptText.Length);
				objDecrypStream.FlushFinalBlock();

				// TrimEnd removes the zero padding, but it also removes any real trailing NUL
				// characters of the original text.
				strReturn = System.Text.Encoding.Unicode.GetString(mStream.ToArray()).TrimEnd('\0');
			} catch (Exception ex) {
				log.Info(ex.ToString() + " - debug");
			}
			return strReturn;
		}

		/// <summary>
		/// Encodes the text as UTF-16, encrypts it with the machine key and returns Base64. For
		/// example, "abc" becomes 6 bytes, is padded to one 16-byte block and yields 24 Base64
		/// characters. Null text makes GetBytes throw, and null is returned.
		/// </summary>
		public string encryptString(string plaintext)
		{
			string strReturn = default(string);
			try {
				// Declarations Begin
				CryptoStream objEncryptStream;
				byte[] arrEncryptText;
				// Declarations End

				log.Debug("Entering encryptString");
				System.Security.Cryptography.Rijndael Rijn = System.Security.Cryptography.Rijndael.Create();
				Rijn.Padding = System.Security.Cryptography.PaddingMode.Zeros;
				log.Debug("created rij");

				arrEncryptText = System.Text.Encoding.Unicode.GetBytes(plaintext);

				System.IO.MemoryStream mStream = new System.IO.MemoryStream();

				objEncryptStream = new CryptoStream(mStream, Rijn.CreateEncryptor(getRijndaelKey(), byteIV), CryptoStreamMode.Write);

				log.Debug("created encrypted stream");


				objEncryptStream.Write(arrEncryptText, 0, arrEncryptText.Length);
				objEncryptStream.FlushFinalBlock();

				log.Debug("about to convert to base64string and return");
				strReturn = (Convert.ToBase64String(mStream.ToArray()));
			} catch (Exception ex) {
				log.Info(ex.ToString() + " - debug");
			}
			return strReturn;
		}

		/// <summary>
		/// Reads the whole file into memory and gunzips it through decompressBytes; on any failure
		/// it logs at Error level and returns null.
		/// </summary>
		public byte[] decompressFile(string pathToCompressedFile)
		{
			byte[] fileByteArray = null;

			try {
				FileStream fs = new FileStream(pathToCompressedFile, FileMode.Open);
				byte[] fileRead = new byte[2049];
				int byteCount = 0;
				System.IO.MemoryStream outputStream = new System.IO.MemoryStream();

				while (true) {
					byteCount = fs.Read(fileRead, 0, fileRead.Length);

					if (byteCount > 0) {
						outputStream.Write(fileRead, 0, byteCount);
					} else {
						break;
					}
				}
				fs.Close();

				byte[] bytesInFile = outputStream.ToArray();
				fileByteArray = this.decompressBytes(ref bytesInFile);
			} catch (Exception ex) {
				log.Error("could not decompress file!" + ex.ToString() + " - debug");
			}

			return fileByteArray;
		}

		/// <summary>
		/// Gunzips the bytes in 2048-byte reads. The array is only read, never reassigned. A null
		/// array throws at Write, and the outer catch returns null.
		/// </summary>
		public byte[] decompressBytes(ref byte[] zippedBytes)
		{
			byte[] fileByteArray = null;
			try {
				System.IO.MemoryStream memStream = new System.IO.MemoryStream();

				memStream.Write(zippedBytes, 0, zippedBytes.Length);
				memStream.Seek(0, System.IO.SeekOrigin.Begin);
				ICSharpCode.SharpZipLib.GZip.GZipInputStream gzis = new ICSharpCode.SharpZipLib.GZip.GZipInputStream(memStream);

				System.IO.MemoryStream outputStream = new System.IO.MemoryStream();
				int bytesToRead = 2048;
				int count = 0;
				byte[] buffer = new byte[2049];

				try {
					while (true) {
						count = gzis.Read(buffer, 0, bytesToRead);
						if (count > 0) {
							outputStream.Write(buffer, 0, count);
						} else {
							break;
						}
					}
				} catch (Exception ex2) {
					log.Info(ex2.ToString() + " - debug");
					memStream.Seek(0, System.IO.SeekOrigin.Begin);
					outputStream.Write(memStream.ToArray(), 0, memStream.ToArray().Length);
					outputStream.Seek(0, System.IO.SeekOrigin.Begin);
				}

				gzis.Close();

				outputStream.Seek(0, System.IO.SeekOrigin.Begin);
				fileByteArray = outputStream.ToArray();
			} catch (Exception ex) {
				log.Info(ex.Message);

			}

			return fileByteArray;

		}

		/// <summary>
		/// Reads the whole file into memory and gzips it through compressBytes.
		/// </summary>
		public byte[] compressFile(string pathToUncompressedFile)
		{
			byte[] fileByteArray = null;
			try {
				FileStream fs = new FileStream(pathToUncompressedFile, FileMode.Open);
				byte[] fileRead = new byte[2049];
				int byteCount = 0;
				System.IO.MemoryStream outputStream = new System.IO.MemoryStream();

				while (true) {
					byteCount = fs.Read(fileRead, 0, fileRead.Length);

					if (byteCount > 0) {
						outputStream.Write(fileRead, 0, byteCount);
					} else {
						break;
					}
				}
				fs.Close();

				byte[] unzippedBytes = outputStream.ToArray();
				fileByteArray = this.compressBytes(unzippedBytes);
			} catch (Exception ex) {
				log.Info(ex.ToString() + " - debug");
			}
			return fileByteArray;
		}

		/// <summary>
		/// Copies the input into a MemoryStream and writes it through a GZipOutputStream into a
		/// second MemoryStream.
		/// </summary>
		public byte[] compressBytes(byte[] unzippedBytes)
		{
			byte[] fileByteArray = null;
			try {
				byte[] bytesToZip;
				byte[] zippedBytes;
				System.IO.MemoryStream memStream = new System.IO.MemoryStream();
				memStream.Write(unzippedBytes, 0, unzippedBytes.Length);

				System.IO.MemoryStream outputStream = new System.IO.MemoryStream();
				GZipOutputStream gzos = new GZipOutputStream(outputStream);

				bytesToZip = memStream.ToArray();
				gzos.Write(bytesToZip, 0, bytesToZip.Length);
				gzos.Flush();
				// Close finishes the gzip stream and writes its trailer; Flush alone does not.
				// ToArray still works on the MemoryStream after it closes.
				gzos.Close();
				memStream.Close();

				zippedBytes = outputStream.ToArray();
				outputStream.Close();

				fileByteArray = zippedBytes;
			} catch (Exception ex) {
				log.Info(ex.ToString() + " - debug");
			}
			return fileByteArray;
		}

		/// <summary>
		/// Moves each character across the 128 boundary: codes below 128 get 128 added, codes above
		/// 128 get 128 taken away. Applying it twice restores the text: 'A' (65) becomes 193 and
		/// then 65 again. Asc and Chr go through the system ANSI code page, so results depend on
		/// that setting. An empty or null string skips the loop and comes back unchanged.
		/// </summary>
		public string SimpleCrypt(string strText)
		{
			string returnString = default(string);
			string strNew = default(string);
			int i = 0;

			try
			{
				// VB Mid counts from 1, so Remove and Insert use i - 1 to replace the same
				// character in place.
				for (i = 1; i <= Microsoft.VisualBasic.Strings.Len(strText); i++)
				{
					if (Microsoft.VisualBasic.Strings.Asc(Microsoft.VisualBasic.Strings.Mid(strText, i, 1)) < 128)
						strNew = (Microsoft.VisualBasic.Strings.Asc(Microsoft.VisualBasic.Strings.Mid(strText, i, 1)) + 128).ToString();
					else if (Microsoft.VisualBasic.Strings.Asc(Microsoft.VisualBasic.Strings.Mid(strText, i, 1)) > 128)
						strNew = (Microsoft.VisualBasic.Strings.Asc(Microsoft.VisualBasic.Strings.Mid(strText, i, 1)) - 128).ToString();
					strText = strText.Remove(i - 1, 1).Insert(i - 1, Microsoft.VisualBasic.Strings.Chr(Convert.ToInt32(strNew)).ToString());
				}
				returnString = strText;
			}
			catch (Exception ex)
			{
				log.Info(ex.ToString() + " - debug");
			}
			return returnString;
		}

		/// <summary>
		/// COM interface with fixed DispIds; late-bound clients call members by these numbers, so
		/// renumbering them changes what those calls reach.
		/// </summary>
		[Guid("4D8C523F-783E-4C56-8CD2-6B954B1ED506")]
		public interface _Encryption
		{
			[DispId(1)]
			byte[] encryptFile(string pathToUnencryptedFile);
			[DispId(2)]
			byte[] encryptFile(string pathToUnencryptedFile, string sku);
			[DispId(3)]
			byte[] encryptFile(byte[] keyToEncryptWith, byte[] bytesToEncrypt);
			[DispId(4)]
			byte[] decryptLicenseServerCommandSet(string pathToEncryptedPackage);
			[DispId(5)]
			byte[] decryptDemoCommandSet(string pathToEncryptedPackage);
			[DispId(6)]
			byte[] getDecryptedBytes(string pathToEncryptedPackage);
			[DispId(7)]
			byte[] getDecryptedBytes(string pathToEncryptedPackage, string sku);
			[DispId(8)]
			byte[] getDecryptedBytes(string pathToEncryptedPackage, byte[] keyToDecryptWith);
			[DispId(9)]
			System.IO.Stream decryptfiles(string pathToEncryptedPackage);
			[DispId(10)]
			System.IO.Stream decryptfiles(string pathToEncryptedPackage, string sku);
			[DispId(11)]
			System.IO.Stream decryptfiles(System.IO.Stream streamToDecrypt, byte[] keyToDecryptWith);
			[DispId(12)]
			System.IO.Stream decryptfiles(System.IO.Stream streamToDecrypt, byte[] keyToDecryptWith, HashAlgorithmEnum hashingAlgorithm);
			[DispId(13)]
			string decryptString(string encryptedtext);
			[DispId(14)]
			string encryptString(string plaintext);
			[DispId(15)]
			byte[] decompressFile(string pathToCompressedFile);
			[DispId(16)]
			byte[] decompressBytes(ref byte[] zippedBytes);
			[DispId(17)]
			byte[] compressFile(string pathToUncompressedFile);
			[DispId(18)]
			byte[] compressBytes(byte[] unzippedBytes);
			[DispId(19)]
			string SimpleCrypt(string strText);
		}
	}
}
