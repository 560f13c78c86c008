/*
 * Keeps an ordered list of programming sections, each with a number, a type, a byte size and a
 * value string, and checks values against the format their type requires. It also moves that list
 * to and from the first sheet of an Excel workbook through Office interop. Loading clears the
 * list, requires the headers NUMBER, TYPE, SIZE and VALUE in row 1, and then reads one section per
 * following row. Saving writes the same headers and rows, wrapping each value in double quotes,
 * which loading requires and strips.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Excel = Microsoft.Office.Interop.Excel;

namespace PrisaVik
{
    class ProgSections
    {
        /// <summary>
        /// Kept in insertion or sheet-row order; getIdx returns positions in this list.
        /// </summary>
        public List<progSection> sections;
        public ProgSections()
        {
            sections = new List<progSection>();
        }

        /// <summary>
        /// Adds up every section's size, so sizes 2, 4 and 1 give 7; an empty list gives 0.
        /// </summary>
        public int totalBytes()
        {
            int i, n = 0;

            for (i = 0; i < sections.Count; i++)
                n += sections[i].size;

            return n;
        }

        /// <summary>
        /// Expects size two-digit hex pairs, each pair 3 characters after the previous one, with
        /// commas between them. For example, size 3 accepts "0A,FF,1C": pairs start at 0, 3 and 6,
        /// and commas sit at 2 and 5. A short string makes Substring throw, which returns false.
        /// Characters after the last pair are not examined, and size 0 passes any string.
        /// </summary>
        bool validateHexByte(int size, string value)
        {
            int i;

            for (i = 0; i < size; i++)
            {
                try
                {
                    string smallVal = value.Substring(3 * i, 2);
                    if ((size > 1) && (i < size - 1))
                        if (value[3 * i + 2] != ',') return false;
                    Convert.ToUInt16(smallVal, 16);
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Uses the same layout with three-digit decimal fields 4 characters apart, as in "012,255"
        /// for size 2. Convert.ToByte throws for "256", and the catch turns that into false.
        /// </summary>
        bool validateDecByte(int size, string value)
        {
            int i;

            for (i = 0; i < size; i++)
            {
                try
                {
                    string smallVal = value.Substring(4 * i, 3);
                    if ((size > 1) && (i < size - 1))
                        if (value[4 * i + 3] != ',') return false;
                    Convert.ToByte(smallVal, 10);
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Expects size hex pairs packed with no separators, so size 2 accepts "0AFF".
        /// </summary>
        bool validateHexDigit(int size, string value)
        {
            int i;

            for (i = 0; i < size; i++)
            {
                try
                {
                    string smallVal = value.Substring(2 * i, 2);
                    Convert.ToUInt16(smallVal, 16);
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// The length check comes first so Substring cannot throw. It then requires every one of
        /// the first size pairs to be uppercase "FF".
        /// </summary>
        bool validateFFDigits(int size, string value)
        {
            int i;

            if (value.Length < 2 * size) return false;
            for (i = 0; i < size; i++)
            {
                string smallVal = value.Substring(2 * i, 2);
                if (smallVal != "FF") return false;
            }
            return true;
        }
        /// <summary>
        /// An all-"FF" value is accepted before the decimal check, because "FF" would fail the
        /// base-10 parse. Otherwise each pair must be decimal, so size 2 accepts "1234".
        /// </summary>
        bool validateBcdDigit(int size, string value)
        {
            int i;

            if(validateFFDigits(size, value)) return true;
            for (i = 0; i < size; i++)
            {
                try
                {
                    string smallVal = value.Substring(2 * i, 2);
                    Convert.ToUInt16(smallVal, 10);
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Size counts bytes and each word takes two, so an odd size fails. Size 4 means 2 words in
        /// five-digit fields 6 characters apart, such as "00100,65535". ToUInt16 rejects anything
        /// above 65535.
        /// </summary>
        bool validateDecWord(int size, string value)
        {
            int i;

            if ((size & 1) != 0) return false;
            size /= 2;
            for (i = 0; i < size; i++)
            {
                try
                {
                    string smallVal = value.Substring(6 * i, 5);
                    if ((size > 1) && (i < size - 1))
                        if (value[6 * i + 5] != ',') return false;
                    Convert.ToUInt16(smallVal, 10);
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Size is ignored and an empty value is valid. Otherwise even positions must hold a digit
        /// from 1 to 8 and odd positions a comma, so "1,3,8" passes and "1,9" fails at index 2.
        /// </summary>
        bool validateBinOpt(int size, string value)
        {
            int i;

            if (value == "")
                return true;
            for (i = 0; i < value.Length; i++)
            {
                if ((i & 1) == 0)
                {
                    if ("12345678".IndexOf(value[i]) < 0) return false;
                }
                else
                {
                    if (value[i] != ',') return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Checks only the length: any characters are allowed up to size of them.
        /// </summary>
        bool validateAlpha(int size, string value)
        {
            if (value.Length > size) return false;
            return true;
        }

        /// <summary>
        /// Picks the checker for the type; a type without a case returns false.
        /// </summary>
        public bool validateProg(progSection.secType type, int size, string value)
        {
            switch (type)
            {
                case progSection.secType.HEX_BYTE:
                    return validateHexByte(size, value);
                case progSection.secType.DEC_BYTE:
                    return validateDecByte(size, value);
                case progSection.secType.HEX_DIGIT:
                    return validateHexDigit(size, value);
                case progSection.secType.BCD_DIGIT:
                    return validateBcdDigit(size, value);
                case progSection.secType.DEC_WORD:
                    return validateDecWord(size, value);
                case progSection.secType.BIN_OPT:
                    return validateBinOpt(size, value);
                case progSection.secType.ALPHA:
                    return validateAlpha(size, value);
                default:
                    return false;
            }
        }

        /// <summary>
        /// Stores the values without validating them or checking for duplicate numbers; getIdx
        /// would find only the first of any duplicates.
        /// </summary>
        public void addSection(int number, progSection.secType type, int size, string value)
        {
            progSection tmp = new progSection();
            tmp.number = number;
            tmp.type = type;
            tmp.size = size;
            tmp.value = value;
            sections.Add(tmp);
        }
        /// <summary>
        /// These names are the exact strings addRow parses back, so saved types load again. A row
        /// written as INVALID makes addRow fail.
        /// </summary>
        string typeString(progSection.secType type)
        {
            switch (type)
            {
                case progSection.secType.HEX_BYTE:
                    return "HEX_BYTE";
                case progSection.secType.DEC_BYTE:
                    return "DEC_BYTE";
                case progSection.secType.HEX_DIGIT:
                    return "HEX_DIGIT";
                case progSection.secType.BCD_DIGIT:
                    return "BCD_DIGIT";
                case progSection.secType.DEC_WORD:
                    return "DEC_WORD";
                case progSection.secType.BIN_OPT:
                    return "BIN_OPT";
                case progSection.secType.ALPHA:
                    return "ALPHA";
            }
            return "INVALID";
        }
        /// <summary>
        /// Writes list[i] into sheet row r, with the columns in the same order that checkTitles and
        /// addRow expect.
        /// </summary>
        bool setRow(Excel.Range range, int r, int i, List<progSection> list)
        {
            range.Cells[r, 1] = list[i].number;
            range.Cells[r, 2] = typeString(list[i].type);
            range.Cells[r, 3] = list[i].size;

            // The quotes are required by addRow, which strips them before validating.
            range.Cells[r, 4] = "\"" + list[i].value + "\"";
            return true;
        }
        /// <summary>
        /// Data starts at sheet row 2, under the headers. Any interop exception stops the loop with
        /// false, and rows already written stay in the sheet.
        /// </summary>
        bool setListData(Excel.Range range, List<progSection> list)
        {
            int i;

            for (i = 0; i < list.Count; i++)
            {
                try
                {
                    if (!setRow(range, i + 2, i, list)) return false;
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// An empty cell has a null Value2, so ToString throws and the catch returns "". Callers
        /// treat "" like any other text.
        /// </summary>
        string getCell(Excel.Range range, int row, int col)
        {
            string str;
            try
            {
                str = range.Cells[row, col].Value2.ToString();
            }
            catch
            {
                str = "";
            }
            return str;
        }
        /// <summary>
        /// Builds one section from sheet row i and appends it only when the number, type, size and
        /// quoting all parse. Numeric cells come back as doubles, so 5.0 becomes "5" and parses,
        /// while 5.5 fails int.Parse.
        /// </summary>
        bool addRow(Excel.Range range, int i, List<progSection> list)
        {
            progSection tmp = new progSection();
            string str;

            str = getCell(range, i, 1);
            try
            {
                tmp.number = int.Parse(str);
            }
            catch
            {
                return false;
            }

            str = getCell(range, i, 2);
            // The match is exact and case-sensitive against the names typeString writes.
            switch (str)
            {
                case "HEX_BYTE":
                    tmp.type = progSection.secType.HEX_BYTE;
                    break;
                case "DEC_BYTE":
                    tmp.type = progSection.secType.DEC_BYTE;
                    break;
                case "HEX_DIGIT":
                    tmp.type = progSection.secType.HEX_DIGIT;
                    break;
                case "BCD_DIGIT":
                    tmp.type = progSection.secType.BCD_DIGIT;
                    break;
                case "DEC_WORD":
                    tmp.type = progSection.secType.DEC_WORD;
                    break;
                case "BIN_OPT":
                    tmp.type = progSection.secType.BIN_OPT;
                    break;
                case "ALPHA":
                    tmp.type = progSection.secType.ALPHA;
                    break;
                default:
                    return false;
            }

            str = getCell(range, i, 3);
            try
            {
                tmp.size = int.Parse(str);
            }
            catch
            {
                return false;
            }

            str = getCell(range, i, 4);
            // An empty cell gives "" and str[0] throws. A lone quote passes this test, but
            // Substring(1, -1) then throws. Both exceptions are caught in getListData, which
            // returns false.
            if ((str[0] != '\"') || (str.Last<char>() != '\"')) return false;
            tmp.value = str.Substring(1, str.Length - 2);
            // A badly formatted value does not reject the row: the section is kept with an empty
            // value.
            if(!validateProg(tmp.type, tmp.size, tmp.value)) {
                tmp.value = "";
            }

            list.Add(tmp);
            return true;
        }
        /// <summary>
        /// Reads rows 2 through the used range's last row and stops at the first row that fails.
        /// Sections added before that row remain in the list.
        /// </summary>
        bool getListData(Excel.Range range, List<progSection> list)
        {
            int i;

            for (i = 2; i <= range.Rows.Count; i++)
            {
                try
                {
                    if (!addRow(range, i, list)) return false;
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// An empty header cell makes Value2.ToString throw. Nothing catches it here, so
        /// loadFromExcel's catch returns false.
        /// </summary>
        bool checkTitles(Excel.Range range)
        {
            string str;

            str = range.Cells[1, 1].Value2.ToString();
            if (str != "NUMBER") return false;
            str = range.Cells[1, 2].Value2.ToString();
            if (str != "TYPE") return false;
            str = range.Cells[1, 3].Value2.ToString();
            if (str != "SIZE") return false;
            str = range.Cells[1, 4].Value2.ToString();
            if (str != "VALUE") return false;
            return true;
        }

        public bool loadFromExcel(string fname)
        {
            // Clearing first means a failed load leaves the list empty or holding only the rows
            // read before the failure.
            sections.Clear();

            Excel.Application oXL;
            oXL = new Excel.Application();

            try
            {
                Excel.Workbook oWB = oXL.Workbooks.Open(fname, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);

                // Interop sheet indexes start at 1, so only the first worksheet is read.
                Excel._Worksheet oSheet = oWB.Sheets[1];

                Excel.Range range = oSheet.UsedRange;

                if (!checkTitles(range))
                {
                    oWB.Close(Type.Missing, Type.Missing, Type.Missing);
                    return false;
                }

                if (!getListData(range, sections))
                {
                    oWB.Close(Type.Missing, Type.Missing, Type.Missing);
                    return false;
                }
              
                oWB.Close(Type.Missing, Type.Missing, Type.Missing);
                return true;
            }
            catch
            {
                return false;
            }
        }
        public bool saveToExcel(string fname)
        {
            object missValue = System.Reflection.Missing.Value;

            Excel.Application xlApp;
            xlApp = new Excel.Application();

            Excel.Workbook xlWorkBook = xlApp.Workbooks.Add(missValue);
            Excel._Worksheet xlWorkSheet = xlWorkBook.Sheets[1];

            // The used range of a new empty sheet starts at A1, so the Cells indexes below match
            // sheet coordinates.
            Excel.Range range = xlWorkSheet.UsedRange;

            range.Cells[1, 1] = "NUMBER";
            range.Cells[1, 2] = "TYPE";
            range.Cells[1, 3] = "SIZE";
            range.Cells[1, 4] = "VALUE";

            if (!setListData(range, this.sections)) return false;

            try
            {
                // The catch turns a failed SaveAs or Close into false.
                xlWorkBook.SaveAs(fname, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Excel.XlSaveAsAccessMode.xlNoChange, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);
                xlWorkBook.Close(Type.Missing, Type.Missing, Type.Missing);
                return true;
            }
            catch
            {
                return false;
            }
        }
        /// <summary>
        /// Scans in list order and returns the index of the first section with this number, or -1
        /// when none has it.
        /// </summary>
        public int getIdx(int sec)
        {
            int i;

            for (i = 0; i < sections.Count; i++)
            {
                if (sections[i].number == sec) return i;
            }
            return -1;
        }
    };
}
