using System;

namespace PrisaVik
{
    internal partial class RelayServer
    {
        /// <summary>
        /// True when every character of s is a hexadecimal digit.
        /// </summary>
        private static bool isHex(string s)
        {
            foreach (char c in s)
            {
                if (!Uri.IsHexDigit(c)) return false;
            }
            return true;
        }
    }
}
