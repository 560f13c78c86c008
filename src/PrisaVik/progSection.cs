/*
 * Holds one numbered section's type, size and value as plain public fields.
 */
namespace PrisaVik
{
    class progSection
    {
        public enum secType
        {
            VOID_TYPE, HEX_BYTE, DEC_BYTE, BCD_DIGIT, HEX_DIGIT, BIN_OPT, DEC_WORD, ALPHA
        }

        public int number;
        public secType type;
        public int size;
        public string value;
    }
}
