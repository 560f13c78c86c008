using System;
using System.Linq;
using System.Reflection;
using Excel = Microsoft.Office.Interop.Excel;

namespace PrisaVik
{
    internal class remoteControl
    {
        public int    number;
        public string code;
        //
        public remoteControl()
        {
        }
    }

    internal class remoteControls
    {
        public remoteControl[]  controls = new remoteControl[898];

        public remoteControls()
        {
            for (int i=0,n=0;i<controls.Length;i++)
            {
                controls[i] = new remoteControl();
                n = nextControl(n);
                controls[i].number = n;
                controls[i].code   = "FFFFFF";
            }
        }

        //
        // get a channel code from a control number
        //
        public string getCode(int ctrl)
        {
            int i;

            if (ctrl >= 50 && ctrl <= 97) i = ctrl - 50;
            else if (ctrl >= 150 && ctrl <= 999) i = ctrl - 150 + 48;
            else return "";
            return controls[i].code.Substring(0, 6);
        }

        //
        // add a control number and its color code
        //
        public bool setControl(int ctrl, string code)
        {
            int i;

            if (ctrl >= 50 && ctrl <= 97) i = ctrl - 50;
            else if (ctrl >= 150 && ctrl <= 999) i = ctrl - 150 + 48;
            else return false;

            controls[i].code = code;
            controls[i].number = ctrl;
            return true;
        }

        //
        // compute the number of controls between two numbers inclusive
        //
        public int controlsInInterval(int first, int last)
        {
            if (first > last) return 0;
            if (first < 50) return 0;
            if (last > 999) last = 999;
            if (first > 97) return last < 150 ? 0 : last - Math.Max(first, 150) + 1;
            if (last >= 150) return last - first - 51;
            return last - first + 1;
        }

        //
        // find next control number
        //
        public int nextControl(int ctrl)
        {
            if (ctrl < 50) return 50;
            if (ctrl >= 97 && ctrl < 150) return 150;
            return ctrl + 1;
        }

        //
        // find previus control number
        //
        public int prevControl(int ctrl)
        {
            if (ctrl <= 50) return 50;
            if (ctrl > 97 && ctrl <=150) return 97; 
            if (ctrl > 999) return 999;
            return ctrl - 1;
        }


        //
        // write a row with a remote control number and its color code
        //
        private bool setRow(Excel.Range range, int r, int i, remoteControl[] controls)
        {
            range.Cells[r, 1] = controls[i].number;
            range.Cells[r, 2] = "\"" + controls[i].code + "\"";
            return true;
        }

        //
        // write all controles on the spreadsheet
        //
        private bool setData(Excel.Range range, remoteControl[] controls)
        {
            for (int i = 0; i < controls.Length; i++)
            {
                try
                {
                    if (!setRow(range, i + 2, i, controls)) return false;
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }

        //
        // save all channels in the spreadsheet
        //
        public bool saveToExcel(string fname)
        {
            object Missing = System.Reflection.Missing.Value;

            Excel.Application xlApp = new Excel.Application();
            Excel.Workbook xlWorkbook = xlApp.Workbooks.Add(Missing);
            Excel._Worksheet xlWorksheet = xlWorkbook.Sheets[1];
            Excel.Range range = xlWorksheet.UsedRange;

            //set the titles
            range.Cells[1, 1] = "NUMBER";
            range.Cells[1, 2] = "CODE";

            if (!setData(range, controls))
            {
                xlWorkbook.Close(false, Missing, Missing);
                xlApp.Quit();
                return false;
            }
            try
            {
                xlWorkbook.SaveAs(fname, Missing, Missing, Missing, Missing,
                                                Missing, Excel.XlSaveAsAccessMode.xlNoChange, Missing, Missing, Missing, Missing, Missing);
                xlWorkbook.Close(Missing, Missing, Missing);
                return true;
            }
            catch
            {
                xlWorkbook.Close(false, Missing, Missing);
                return false;
            }
            finally
            {
                xlApp.Quit();
            }
        }

        //get the content of a cell
        private string getCell(Excel.Range range, int row, int col)
        {
            string result;
            try
            {
                result = range.Cells[row, col].Value2.ToString();
            }
            catch
            {
                result = "";
            }
            return result;
        }


        //
        // get a row with a remote control number and its color code
        //
        private bool addRow(Excel.Range range,int i,remoteControl[] controls)
        {
            string     str;

            str = getCell(range, i, 1);
            try
            {
                controls[i-2].number = int.Parse(str);
            } catch {
                return false;
            }
            str = getCell(range, i, 2);
            //string must have quotes in any extreme "123ABC" -> len=8
            //( because we write on spreadsheet like this)
            if (str[0] != '\"' || str.Last()!='\"') return false;
            controls[i-2].code   = str.Substring(1, str.Length-2);
            return true;
        }


        //
        // read all controles of the spreadsheet
        //
        private bool getData(Excel.Range range, remoteControl[] controls)
        {
            for (int i = 2; i <= range.Rows.Count; i++)
            {
                try
                {
                    if (!addRow(range, i, controls)) return false;
                }
                catch
                {
                    return false;
                }
            }
            return true;
        }

        //check the titles on the spreadsheet
        private bool checkTitles(Excel.Range range)
        {
            if (range.Cells[1, 1].Value2.ToString() != "NUMBER") return false;
            if (range.Cells[1, 2].Value2.ToString() != "CODE") return false;
            return true;
        }

        //
        // read the sheet and build the table of controls and its colors
        //
        public bool loadFromExcel(string fname)
        {
            Excel.Application oXL = new Excel.Application();   //the application
            try
            {
                Excel.Workbooks oWBs = oXL.Workbooks;   //Excel client...
                Excel.Workbook oWB = oWBs.Open(fname); //the spreadsheet
                Excel._Worksheet oSheet = oWB.Sheets[1];      //the first sheet
                Excel.Range oRng = oSheet.UsedRange;      //compute used cells

                if (!checkTitles(oRng))
                {
                    oWB.Close(Missing.Value, Missing.Value, Missing.Value);
                    return false;
                }
                // The rows are read into a copy, so a bad row leaves the table as it was.
                remoteControl[] read = controls.Select(c => new remoteControl { number = c.number, code = c.code }).ToArray();
                if (!getData(oRng,read))
                {
                    oWB.Close(Missing.Value, Missing.Value, Missing.Value);
                    return false;
                }
                oWB.Close(Missing.Value, Missing.Value, Missing.Value);
                controls = read;
                return true;
            }
            catch {
                return false;
            }
            finally
            {
                // Quitting also closes a workbook left open by an exception.
                oXL.Quit();
            }
        }
    }
}
