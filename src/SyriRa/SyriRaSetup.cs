/*
 * Holds server and device-file settings and stores them in an Excel sheet through Office interop,
 * with labels in column 1 and values in column 2 on rows 1 to 5. save writes the current fields to
 * SyriRaSetup.xlsx. read opens that workbook, validates the labels with checkTitles, then loads
 * the values through getData. getData uses getCell, which turns an unreadable cell into an empty
 * string. The fifth row is optional on read, so older four-row sheets are still accepted.
 */
using System.IO;
using System;
using System.Windows.Forms;

namespace SyriRa
{
    class SyriRaSetup
    {
        public string serverIpUrl;
        public Int32 serverPort;
        public string uid;
        public string eqFile;
        public string progFolder;

        /// <summary>
        /// Defaults used until read succeeds; a failed open or label check leaves them untouched.
        /// </summary>
        public SyriRaSetup()
        {
            this.serverIpUrl = "203.0.113.37";
            this.serverPort = 10000;
            this.uid = "Lannelia-0001";
            this.eqFile = "c:\\equipos.xlsx";
            this.progFolder = "";
        }

        public bool save()
        {
            object missing = System.Reflection.Missing.Value;

            Microsoft.Office.Interop.Excel.Application excel = new Microsoft.Office.Interop.Excel.Application();
            Microsoft.Office.Interop.Excel.Workbook workbook = excel.Workbooks.Add(missing);

            // Excel collections are 1-based, so this is the first sheet; cell indexes on the range
            // are relative to its top-left corner, which is A1 on a fresh sheet.
            Microsoft.Office.Interop.Excel._Worksheet worksheet = workbook.Sheets[1];
            Microsoft.Office.Interop.Excel.Range range = worksheet.UsedRange;

            range.Cells[1, 1] = "Server IP/URL";
            range.Cells[2, 1] = "Server Port";
            range.Cells[3, 1] = "Connection UID";
            range.Cells[4, 1] = "Devices File";
            range.Cells[5, 1] = "Prog. Folder";

            range.Cells[1, 2] = serverIpUrl;
            range.Cells[2, 2] = serverPort.ToString();
            range.Cells[3, 2] = uid;
            range.Cells[4, 2] = eqFile;
            range.Cells[5, 2] = progFolder;

            workbook.SaveAs("SyriRaSetup.xlsx",
                    Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                    Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange,
                    Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);
            workbook.Close(Type.Missing, Type.Missing, Type.Missing);

            // Returns true whenever SaveAs and Close complete; a failure there surfaces as an
            // exception rather than false.
            return true;
        }

        bool checkTitles(Microsoft.Office.Interop.Excel.Range range)
        {
            // An empty cell's Value2 is null, so ToString throws here; read's outer catch turns
            // that into a false result.
            if (range.Cells[1, 1].Value2.ToString() != "Server IP/URL")
                return false;
            if (range.Cells[2, 1].Value2.ToString() != "Server Port")
                return false;
            if (range.Cells[3, 1].Value2.ToString() != "Connection UID")
                return false;
            if (range.Cells[4, 1].Value2.ToString() != "Devices File")
                return false;
            // getCell yields "" for a missing fifth row, so four-row sheets pass this check.
            string progFolderTitle = getCell(range, 5, 1);
            if (progFolderTitle != "Prog. Folder" && progFolderTitle != "")
                return false;
            return true;
        }

        string getCell(Microsoft.Office.Interop.Excel.Range range, int row, int col)
        {
            string cellValue;

            try
            {
                // Catching here covers a null Value2 as well as any interop error.
                cellValue = range.Cells[row, col].Value2.ToString();
            }
            catch
            {
                cellValue = "";
            }

            return cellValue;
        }

        bool getData(Microsoft.Office.Interop.Excel.Range range)
        {
            try
            {
                serverIpUrl = getCell(range, 1, 2);
                // Int32.Parse throws on "" or text such as "10000x", making getData return false;
                // serverIpUrl has already been overwritten by then.
                serverPort = Int32.Parse(getCell(range, 2, 2));
                uid = getCell(range, 3, 2);
                eqFile = getCell(range, 4, 2);
                // Without the label, progFolder keeps its previous value.
                if (getCell(range, 5, 1) == "Prog. Folder")
                    progFolder = getCell(range, 5, 2);

                return true;

            }
            catch
            {
                return false;
            }
        }

        public bool read()
        {
            Microsoft.Office.Interop.Excel.Application excel = new Microsoft.Office.Interop.Excel.Application();
            Microsoft.Office.Interop.Excel.Workbook workbook;

            try
            {
                workbook = excel.Workbooks.Open("SyriRaSetup.xlsx",
                           Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                           Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                           Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                           Type.Missing, Type.Missing);
            }
            catch
            {
                // Opening fails when the file is missing or locked; no fields have changed yet.
                return false;
            }

            try
            {
                Microsoft.Office.Interop.Excel._Worksheet worksheet = workbook.Sheets[1];
                // Offsets in checkTitles and getData assume the used range starts at A1, as it
                // does for files written by save.
                Microsoft.Office.Interop.Excel.Range range = worksheet.UsedRange;

                if (!checkTitles(range))
                {
                    workbook.Close(Type.Missing, Type.Missing, Type.Missing);
                    return false;
                }

                if (!getData(range))
                {
                    workbook.Close(Type.Missing, Type.Missing, Type.Missing);
                    return false;
                }

                workbook.Close(Type.Missing, Type.Missing, Type.Missing);
                return true;
            }
            catch
            {
                try
                {
                    // Closing can itself throw after an interop failure; the inner catch still
                    // reports false.
                    workbook.Close(Type.Missing, Type.Missing, Type.Missing);
                    return false;
                }
                catch
                {
                    return false;
                }
            }
        }
    }
}
