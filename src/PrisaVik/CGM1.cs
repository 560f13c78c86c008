using System;
using System.Text;

namespace PrisaVik
{
    /// <summary>
    /// Keyed reversible cipher for the DATA payloads exchanged with an encrypted device. Each
    /// byte of the text is mixed with a stream drawn from the 16-bit key and written as two hex
    /// digits, followed by a check byte, so the output is plain 7-bit ASCII with no spaces.
    /// </summary>
    class CGM1
    {
        private static byte[] stream(UInt16 key, int length)
        {
            byte[] k = new byte[length];
            uint s = key ^ 0xA5C3u;
            for (int i = 0; i < length; i++)
            {
                s = (s * 25173u + 13849u) & 0xFFFFu;
                k[i] = (byte)(s >> 8);
            }
            return k;
        }

        public string encript(string text, UInt16 key)
        {
            byte[] data = Encoding.ASCII.GetBytes(text);
            byte[] k = stream(key, data.Length + 1);
            StringBuilder sb = new StringBuilder();
            byte check = (byte)key;
            for (int i = 0; i < data.Length; i++)
            {
                check = (byte)(check + data[i]);
                sb.Append(((byte)(data[i] ^ k[i])).ToString("X2"));
            }
            sb.Append(((byte)(check ^ k[data.Length])).ToString("X2"));
            return sb.ToString();
        }

        /// <summary>
        /// Returns "" when bin is not a text that encript made with this key.
        /// </summary>
        public string decriptStr(string bin, UInt16 key)
        {
            if (bin.Length < 2 || bin.Length % 2 != 0) return "";
            int n = bin.Length / 2 - 1;
            byte[] k = stream(key, n + 1);
            byte[] data = new byte[n];
            byte check = (byte)key;
            try
            {
                for (int i = 0; i < n; i++)
                {
                    data[i] = (byte)(Convert.ToByte(bin.Substring(2 * i, 2), 16) ^ k[i]);
                    if (data[i] > 0x7F) return "";
                    check = (byte)(check + data[i]);
                }
                if ((byte)(Convert.ToByte(bin.Substring(2 * n, 2), 16) ^ k[n]) != check) return "";
            }
            catch (FormatException)
            {
                return "";
            }
            return Encoding.ASCII.GetString(data);
        }
    }
}
