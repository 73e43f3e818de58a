/*
 * Tests the K2Base64 codec in a temporary folder that each test instance creates in its
 * constructor and deletes, with everything in it, in Dispose. The tests check Base64 round trips
 * and that the last result is kept in EncodedString. They check that files are written and read
 * back. They also check that a failed write or read leaves the file openable afterwards, and that
 * decoding refuses bad input and a target file that already exists.
 */
using System;
using System.IO;
using Xunit;

namespace K2Base64.Tests
{
    public class K2Base64Tests : IDisposable
    {
        /// <summary>
        /// A GUID in "N" form (32 hex digits, no dashes) gives each test instance its own folder,
        /// so files left by one test don't meet another.
        /// </summary>
        private readonly string folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"));
        private readonly K2Base64 codec = new K2Base64();

        public K2Base64Tests()
        {
            Directory.CreateDirectory(folder);
        }

        public void Dispose()
        {
            Directory.Delete(folder, true);
        }

        [Fact]
        public void EncodeBase64_ReturnsTheBase64AndKeepsItInEncodedString()
        {
            byte[] bytes = { 1, 2, 3, 250 };
            string encoded = codec.EncodeBase64(ref bytes);
            // Four bytes make one full group of three (1, 2, 3 give "AQID") and one left-over
            // byte, 250 = 11111010. Its first six bits, 111110 = 62, give '+', and its last two
            // bits padded with zeros, 100000 = 32, give 'g'. Two '=' pads then fill the group.
            Assert.Equal("AQID+g==", encoded);
            Assert.Equal(encoded, codec.EncodedString);
        }

        [Fact]
        public void DecodeBase64_GivesTheBytesBack()
        {
            Assert.Equal(new byte[] { 1, 2, 3, 250 }, codec.DecodeBase64("AQID+g=="));
        }

        [Fact]
        public void ByteArrayToFile_WritesTheBytesThatFileToByteArrayReads()
        {
            string file = Path.Combine(folder, "data.bin");
            byte[] bytes = { 9, 8, 7 };
            codec.ByteArrayToFile(ref bytes, file);
            Assert.Equal(bytes, File.ReadAllBytes(file));
            // The same bytes must come back both from the framework's reader and from the codec's
            // own FileToByteArray.
            Assert.Equal(bytes, codec.FileToByteArray(file));
        }

        [Fact]
        public void ByteArrayToFile_AFailedWriteLeavesTheFileFreeForTheNext()
        {
            string file = Path.Combine(folder, "data.bin");
            byte[] none = null, bytes = { 9, 8, 7 };
            // Writing a null array fails. The second write to the same path then checks that the
            // failed call did not keep the file open.
            Assert.Throws<NullReferenceException>(() => codec.ByteArrayToFile(ref none, file));
            codec.ByteArrayToFile(ref bytes, file);
            Assert.Equal(bytes, File.ReadAllBytes(file));
        }

        [Fact]
        public void FileToByteArray_AndEncodeFileToBase64_AFileTooLargeThrowsAndLeavesTheFileFree()
        {
            string file = Path.Combine(folder, "large.bin");
            // A length of int.MaxValue + 1, that is 2,147,483,648 bytes, is one more than an int
            // can count, and setting it writes no data.
            using (FileStream stream = File.Create(file)) stream.SetLength(int.MaxValue + 1L);
            Assert.Throws<OverflowException>(() => codec.FileToByteArray(file));
            // Opening the file for writing after each throw checks that the codec released it.
            using (File.Open(file, FileMode.Open, FileAccess.Write)) { }
            Assert.Throws<OverflowException>(() => codec.EncodeFileToBase64(file));
            using (File.Open(file, FileMode.Open, FileAccess.Write)) { }
        }

        [Fact]
        public void EncodeFileToBase64_EncodesTheFileAndKeepsItInEncodedString()
        {
            string file = Path.Combine(folder, "text.txt");
            File.WriteAllText(file, "hello");
            // The five bytes of "hello" leave two bytes over after one group of three, so the
            // result ends in a single '='.
            Assert.Equal("aGVsbG8=", codec.EncodeFileToBase64(file));
            Assert.Equal("aGVsbG8=", codec.EncodedString);
        }

        [Fact]
        public void DecodeBase64ToFile_WritesANewFile()
        {
            string file = Path.Combine(folder, "new.txt");
            codec.DecodeBase64ToFile("aGVsbG8=", file);
            Assert.Equal("hello", File.ReadAllText(file));
        }

        [Fact]
        public void DecodeBase64ToFile_InputThatIsNotBase64ThrowsAndMakesNoFile()
        {
            string file = Path.Combine(folder, "bad.txt");
            // The space and '!' are not Base64 characters. Checking that no file exists afterwards
            // shows the failure comes before anything is written.
            Assert.Throws<FormatException>(() => codec.DecodeBase64ToFile("not base64!", file));
            Assert.False(File.Exists(file));
        }

        [Fact]
        public void DecodeBase64ToFile_RefusesAFileThatExists()
        {
            string file = Path.Combine(folder, "old.txt");
            File.WriteAllText(file, "old");
            Assert.Throws<IOException>(() => codec.DecodeBase64ToFile("aGVsbG8=", file));
            // The refused call must leave the old content untouched.
            Assert.Equal("old", File.ReadAllText(file));
        }
    }
}
