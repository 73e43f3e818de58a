/*
 * Provides Base64 encoding and decoding of byte arrays and files to COM callers through a class
 * that implements a dispatch interface with fixed GUIDs. File reads fill a buffer sized from the
 * stream length through ReadAll, and EncodeFileToBase64 passes that buffer to EncodeBase64. Both
 * encode methods store their result for EncodedString, which holds the latest encoding until the
 * next one.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
namespace K2Base64
{
	[Guid("E9906B2E-426E-47BB-981F-6CAC88D5B113")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComClass("E9906B2E-426E-47BB-981F-6CAC88D5B113", "33236B7F-4115-4861-B6C5-B4232E0F51F7", "C16CD594-4C64-4DFC-9742-642F3907CEB7")]
	public class K2Base64 : K2Base64._K2Base64
	{
		/// <summary>
		/// These constants equal the GUIDs in the attributes above, so change each pair together.
		/// </summary>
		public const string ClassId = "E9906B2E-426E-47BB-981F-6CAC88D5B113";
		public const string InterfaceId = "33236B7F-4115-4861-B6C5-B4232E0F51F7";
		public const string EventsId = "C16CD594-4C64-4DFC-9742-642F3907CEB7";
		private string vEncodedString;
		public string EncodedString
		{
			get
			{
				return vEncodedString;
			}
		}
		
		public string EncodeBase64(ref byte[] inArray)
		{
			string EncodeBase64 = null;
			//Detect size of variable needed because of padding
			long arraySize = checked((long) Math.Round(1.3333333333333333d * inArray.Length));
			while (! ((arraySize % 4) == 0)) {
				arraySize = arraySize + (4 - (arraySize % 4));
			}
			char[] outArray = new char[checked((int) arraySize)];
			// Convert the binary input into Base64 output.  
			System.Convert.ToBase64CharArray(inArray, 0, inArray.Length, outArray, 0);
			EncodeBase64 = new String(outArray);
			vEncodedString = EncodeBase64;
			//Return the output.
			return EncodeBase64;
		}
		/// <summary>
		/// Malformed input makes FromBase64String throw FormatException, and EncodedString stays
		/// unchanged.
		/// </summary>
		public byte[] DecodeBase64(string StringToDecode)
		{
			return System.Convert.FromBase64String(StringToDecode);
		}
		public byte[] FileToByteArray(string FileName)
		{
			byte[] FileToByteArray = null;
			using (System.IO.FileStream MyStream = new System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read))
			{
				// For files over int.MaxValue bytes, the checked cast throws OverflowException.
				FileToByteArray = new byte[checked((int) MyStream.Length)];
				ReadAll(MyStream, FileToByteArray);
				MyStream.Close();
			}
			return FileToByteArray;
		}
		/// <summary>
		/// Reads until the buffer is full, as one Read may return fewer bytes; a stream that ends
		/// sooner throws EndOfStreamException.
		/// </summary>
		private static void ReadAll(System.IO.FileStream MyStream, byte[] Buffer)
		{
			int intReadCount = 0;
			while (intReadCount < Buffer.Length) {
				int intRead = MyStream.Read(Buffer, intReadCount, Buffer.Length - intReadCount);
				if (intRead == 0) throw new System.IO.EndOfStreamException();
				intReadCount += intRead;
			}
		}
		public object ByteArrayToFile(ref byte[] inArray, string FileName)
		{
			using (System.IO.FileStream MyStream = new System.IO.FileStream(FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write))
			{
				MyStream.Write(inArray, 0, inArray.Length);
				MyStream.Close();
			}
			return null;
		}
		public string EncodeFileToBase64(string FileName)
		{
			string EncodeFileToBase64 = null;
			byte[] byteArray;
			using (System.IO.FileStream MyStream = new System.IO.FileStream(FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read))
			{
				byteArray = new byte[checked((int) MyStream.Length)];
				ReadAll(MyStream, byteArray);
				MyStream.Close();
			}
			EncodeFileToBase64 = EncodeBase64(ref byteArray);
			vEncodedString = EncodeFileToBase64;
			return EncodeFileToBase64;
		}
		public object DecodeBase64ToFile(string InputString, string FileName)
		{
			byte[] DataBuffer = DecodeBase64(InputString);
			// CreateNew throws if FileName exists, while ByteArrayToFile uses Create and
			// overwrites.
			using (System.IO.FileStream MyStream = new System.IO.FileStream(FileName, System.IO.FileMode.CreateNew, System.IO.FileAccess.Write))
			{
				MyStream.Write(DataBuffer, 0, DataBuffer.Length);
				MyStream.Close();
			}
			return null;
		}
		[Guid("33236B7F-4115-4861-B6C5-B4232E0F51F7")]
		public interface _K2Base64
		{
			/// <summary>
			/// COM clients use these dispatch IDs to call each method late-bound.
			/// </summary>
			[DispId(2)]
			string EncodeBase64(ref byte[] inArray);
			[DispId(3)]
			byte[] DecodeBase64(string StringToDecode);
			[DispId(4)]
			byte[] FileToByteArray(string FileName);
			[DispId(5)]
			object ByteArrayToFile(ref byte[] inArray, string FileName);
			[DispId(6)]
			string EncodeFileToBase64(string FileName);
			[DispId(7)]
			object DecodeBase64ToFile(string InputString, string FileName);
		}
		
	}
	
	
}
