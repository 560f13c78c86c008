/*
 * Keeps a list of EquipoCR800 records and moves it to and from the first worksheet of an Excel
 * workbook through Office Interop. Loading clears the list, requires the nine exact header titles
 * in row 1, then turns every later row of the used range into one record. Saving writes the same
 * headers and then one row per record, starting at row 2. The column order is shared by
 * checkTitles, addRow, setRow and saveToExcel, so a change to one column must be made in all four.
 */
using System;
using System.Collections.Generic;

namespace PrisaVik
{
    class ListaEquiposCR800
    {
        public List<EquipoCR800> list;

        public ListaEquiposCR800()
        {
            list = new List<EquipoCR800>();
        }

        bool checkTitles(Microsoft.Office.Interop.Excel.Range range)
        {
            // Titles are compared exactly and case-sensitively; an empty header cell has a null
            // Value2, so ToString throws and loadFromExcel's catch returns false.
            if (range.Cells[1, 1].Value2.ToString() != "UID")
                return false;
            if (range.Cells[1, 2].Value2.ToString() != "CLAVE")
                return false;
            if (range.Cells[1, 3].Value2.ToString() != "VERSION-FW")
                return false;
            if (range.Cells[1, 4].Value2.ToString() != "NOMBRE")
                return false;
            if (range.Cells[1, 5].Value2.ToString() != "DIRECCION")
                return false;
            if (range.Cells[1, 6].Value2.ToString() != "LOCALIDAD")
                return false;
            if (range.Cells[1, 7].Value2.ToString() != "TELEFONO-1")
                return false;
            if (range.Cells[1, 8].Value2.ToString() != "TELEFONO-2")
                return false;
            if (range.Cells[1, 9].Value2.ToString() != "TELEFONO-SIM")
                return false;
            return true;
        }

        string getCell(Microsoft.Office.Interop.Excel.Range range, int row, int col)
        {
            string tmp;
            try
            {
                // An empty cell has a null Value2, so the call throws and the cell reads as an
                // empty string; numeric cells come back as their number text.
                tmp = range.Cells[row, col].Value2.ToString();
            }
            catch
            {
                tmp = "";
            }

            return tmp;
        }

        bool addRow(Microsoft.Office.Interop.Excel.Range range, int i, List<EquipoCR800> list)
        {
            EquipoCR800 eq = new EquipoCR800();
            eq.uid = getCell(range, i, 1);
            string encval = getCell(range, i, 2);
            try
            {
                // The key is parsed as hex into 16 bits, so "1A2F" gives 6703. Empty text, non-hex
                // text or a value above FFFF such as "10000" fails to parse and marks the record
                // as not encrypted with key 0.
                eq.criptoKey = UInt16.Parse(encval, System.Globalization.NumberStyles.HexNumber);
                eq.encripted = true;
            }
            catch
            {
                eq.criptoKey = 0;
                eq.encripted = false;
            }
            
            
            eq.fwVersion = getCell(range, i, 3);
            eq.name = getCell(range, i, 4);
            eq.address = getCell(range, i, 5);
            eq.loc = getCell(range, i, 6);
            eq.telNum1 = getCell(range, i, 7);
            eq.telNum2 = getCell(range, i, 8);
            eq.telNumSim = getCell(range, i, 9);
            list.Add(eq);
            return true;
        }

        bool setRow(Microsoft.Office.Interop.Excel.Range range, int r, int i, List<EquipoCR800> list)
        {
            range.Cells[r, 1] = list[i].uid;
            // The key is written back as four hex digits (6703 becomes "1A2F", 255 becomes
            // "00FF"). An unencrypted record gets an empty cell, which addRow reads back as
            // unencrypted.
            if(list[i].encripted)
                range.Cells[r, 2] = list[i].criptoKey.ToString("X4");
            else
                range.Cells[r, 2] = "";
            range.Cells[r, 3] = list[i].fwVersion;
            range.Cells[r, 4] = list[i].name;
            range.Cells[r, 5] = list[i].address;
            range.Cells[r, 6] = list[i].loc;
            range.Cells[r, 7] = list[i].telNum1;
            range.Cells[r, 8] = list[i].telNum2;
            range.Cells[r, 9] = list[i].telNumSim;
            return true;
        }

        bool getListData(Microsoft.Office.Interop.Excel.Range range, List<EquipoCR800> list)
        {

            // Row 1 holds the titles, so data starts at row 2. Any exception stops the load, but
            // records added before it stay in the list.
            for (int i = 2; i <= range.Rows.Count; i++)
            {
                try
                {
                    if (addRow(range, i, list) == false)
                        return false;
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }

        bool setListData(Microsoft.Office.Interop.Excel.Range range, List<EquipoCR800> list)
        {

            // List index i goes to sheet row i+2, so list[0] lands in row 2, just under the
            // headers.
            for (int i = 0; i < list.Count; i++)
            {
                try
                {
                    if (setRow(range, i+2, i, list) == false)
                        return false;
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }

        public bool loadFromExcel(string fname)
        {

            // The list is cleared before the file is opened, so after a failed load it holds only
            // the rows read before the failure, or none.
            list.Clear();
            Microsoft.Office.Interop.Excel.Application xlApp = new Microsoft.Office.Interop.Excel.Application();
            try
            {

                Microsoft.Office.Interop.Excel.Workbook xlWorkbook = xlApp.Workbooks.Open(fname);
                Microsoft.Office.Interop.Excel._Worksheet xlWorksheet = xlWorkbook.Sheets[1];
                Microsoft.Office.Interop.Excel.Range xlRange = xlWorksheet.UsedRange;
                // The workbook is closed on each return path inside the try, including the two
                // failure returns.
                if (checkTitles(xlRange) == false)
                {
                    xlWorkbook.Close();
                    return false;
                }
                if (getListData(xlRange, list) == false)
                {
                    xlWorkbook.Close();
                    return false;
                }
                xlWorkbook.Close();
                
                return true;

            }
            catch
            {
                return false;
            }
        }

        public bool saveToExcel(string fname)
        {
            object misValue = System.Reflection.Missing.Value;
            Microsoft.Office.Interop.Excel.Application xlApp = new Microsoft.Office.Interop.Excel.Application();


            Microsoft.Office.Interop.Excel.Workbook xlWorkbook = xlApp.Workbooks.Add(misValue);
            Microsoft.Office.Interop.Excel._Worksheet xlWorksheet = xlWorkbook.Sheets[1];
            // On a new blank sheet the used range starts at A1, so the row and column numbers
            // below match sheet cells directly.
            Microsoft.Office.Interop.Excel.Range xlRange = xlWorksheet.UsedRange;

            xlRange.Cells[1, 1] = "UID";
            xlRange.Cells[1, 2] = "CLAVE";
            xlRange.Cells[1, 3] = "VERSION-FW";
            xlRange.Cells[1, 4] = "NOMBRE";
            xlRange.Cells[1, 5] = "DIRECCION";
            xlRange.Cells[1, 6] = "LOCALIDAD";
            xlRange.Cells[1, 7] = "TELEFONO-1";
            xlRange.Cells[1, 8] = "TELEFONO-2";
            xlRange.Cells[1, 9] = "TELEFONO-SIM";

            if (setListData(xlRange, list) == false)
                return false;

            // Missing.Value leaves every optional SaveAs argument at its default; only the access
            // mode is given explicitly.
            xlWorkbook.SaveAs(fname, misValue, misValue, misValue, misValue, misValue, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, misValue, misValue, misValue, misValue, misValue);

            xlWorkbook.Close();
            return true;
        }

    }
}
