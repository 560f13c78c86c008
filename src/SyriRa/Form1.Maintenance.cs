/*
 * Handles the maintenance controls of the form: editing programming sections held in the sections
 * list and moving them between the text boxes, the device and Excel files; running a firmware
 * update (FOTA) as a loop that feeds each device reply to fwu and sends the next block; reading
 * the event log, battery status and remote-control codes; and toggling bypass through the LED
 * handlers. Device exchanges follow one pattern: execCmd sends a command string and, when it
 * returns true, server.receiveData() yields the reply that the handler parses. State shared across
 * handlers lives in sections, remCtrls, fwu, fotaStartSec and doingTeach.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using PrisaVik;
using System.IO;

namespace SyriRa
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Keeps the section number at most three characters. When a fourth is typed, the box
        /// restarts with just that last character, so "123" followed by "4" becomes "4" and a new
        /// number can be typed over the old one without clearing it. Assigning Text raises this
        /// event again, but the nested call sees a shorter string and only moves the caret.
        /// </summary>
        private void textBoxProgSecNum_TextChanged(object sender, EventArgs e)
        {
            if (textBoxProgSecNum.Text.Length > 3)
            {
                textBoxProgSecNum.Text = textBoxProgSecNum.Text.Substring(textBoxProgSecNum.Text.Length - 1);
            }
            // Assigning Text resets the caret to the start, so it is moved back to the end to let
            // the next keystroke append.
            textBoxProgSecNum.SelectionStart = textBoxProgSecNum.Text.Length;
            // The section is looked up only once all three digits are present. An unknown number,
            // or text that is not a number, shows an error and resets the type label.
            if (textBoxProgSecNum.Text.Length == 3)
            {
                int num;
                // A failed parse is treated the same as a number that getIdx does not know: both
                // give -1.
                int idx = Int32.TryParse(textBoxProgSecNum.Text, out num) ? sections.getIdx(num) : -1;
                if (idx < 0)
                {
                    // The label goes back to its neutral text so the type of the previous section
                    // is not left showing; the value box keeps its old contents.
                    labelProgSecType.Text = "Valor";
                    MessageBox.Show("Seccion invalida", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                else
                {
                    labelProgSecType.Text = secTypeText(sections.sections[idx].type, sections.sections[idx].size);
                    // The value box is filled from the in-memory entry, not from the device.
                    textBoxProgSecVal.Text = sections.sections[idx].value;
                }
            }
        }

        /// <summary>
        /// Turns the section number box into a position in sections.sections, or -1. Unlike the
        /// TextChanged check it does not need three digits: "7" parses to 7 and is looked up as is.
        /// A non-numeric or empty box makes Int32.Parse throw, and a number getIdx rejects gives a
        /// negative index. Each case shows its own error first, so callers only test for -1 and
        /// return quietly.
        /// </summary>
        private int getProgSecIdx()
        {
            int idx;

            try
            {
                idx = sections.getIdx(Int32.Parse(textBoxProgSecNum.Text));
            }
            catch
            {
                MessageBox.Show("Numero de seccion invalido", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return -1;
            }
            if (idx < 0)
            {
                MessageBox.Show("Seccion invalida", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return -1;
            }
            return idx;
        }


        /// <summary>
        /// Copies the value box into the in-memory section after sections.validateProg accepts it
        /// for that section's type and size. Nothing is sent to the device or written to a file
        /// here. Returns false, with an error already shown, when the number or the value is
        /// rejected, and the stored value is then left unchanged.
        /// </summary>
        private bool saveSection()
        {
            int idx = getProgSecIdx();
            if (idx < 0) return false;

            if (!sections.validateProg(sections.sections[idx].type, sections.sections[idx].size,textBoxProgSecVal.Text))
            {
                MessageBox.Show("Valor invalido", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            sections.sections[idx].value = textBoxProgSecVal.Text;
            return true;
        }

        /// <summary>
        /// saveSection reports its own errors, so its result can be dropped here.
        /// </summary>
        private void buttonProgSecStore_Click(object sender, EventArgs e)
        {
            saveSection();
        }

        /// <summary>
        /// Asks progUploadKnown to read this section. Only when it succeeds are the type label and
        /// value box refreshed from the in-memory entry, so a failed read leaves whatever was
        /// showing.
        /// </summary>
        private void buttonProgSecUpload_Click(object sender, EventArgs e)
        {
            int idx = getProgSecIdx();
            if (idx < 0) return;
            if (!progUploadKnown(idx))
            {
                MessageBox.Show("Falla de upload de seccion", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else
            {
                labelProgSecType.Text = secTypeText(sections.sections[idx].type, sections.sections[idx].size);
                textBoxProgSecVal.Text = sections.sections[idx].value;
            }
        }

        /// <summary>
        /// Before sending, the value box goes through saveSection, so the device receives the
        /// validated text in the box rather than an older stored value. A rejected value stops the
        /// download before any command is sent. getProgSecIdx runs twice, once here and once inside
        /// saveSection, and both read the same box.
        /// </summary>
        private void buttonProgSecDownload_Click(object sender, EventArgs e)
        {
            int idx = getProgSecIdx();
            if (idx < 0) return;
            if (!saveSection()) return;

            if (!progDownloadKnown(idx))
            {
                MessageBox.Show("Falla de download de seccion", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Sends every section after a confirmation. With an empty list nothing is asked or sent.
        /// The programming buttons are disabled while progDownloadKnown() runs and are enabled
        /// again once it returns.
        /// </summary>
        private void buttonProgDownload_Click(object sender, EventArgs e)
        {
            if (sections.sections.Count == 0) return;
            DialogResult dlgRes = MessageBox.Show("Se va a enviar toda la programacion al equipo\n¿Esta seguro?", "Download", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning);
            if (dlgRes != System.Windows.Forms.DialogResult.OK) return;
            enableProgButtons(false);
            progDownloadKnown();
            enableProgButtons(true);
        }


        /// <summary>
        /// Steps by list position, not by number plus one, so gaps in the numbering are skipped. On
        /// the last entry nothing changes.
        /// </summary>
        private void buttonProgSecNext_Click(object sender, EventArgs e)
        {
            int idx = getProgSecIdx();
            if (idx < 0) return;
            idx++;
            if (idx >= sections.sections.Count) return;
            // D03 pads to three digits, so 7 becomes "007". Because this sets Text,
            // textBoxProgSecNum_TextChanged runs and, seeing three characters, looks the section
            // up again; the two lines after it then set the same label and value directly.
            textBoxProgSecNum.Text = sections.sections[idx].number.ToString("D03");
            labelProgSecType.Text = secTypeText(sections.sections[idx].type, sections.sections[idx].size);
            textBoxProgSecVal.Text = sections.sections[idx].value;
        }

        /// <summary>
        /// Mirror of the next button: it moves one list position back and stops at the first entry.
        /// </summary>
        private void buttonProgSecPrev_Click(object sender, EventArgs e)
        {
            int idx = getProgSecIdx();
            if (idx < 0) return;
            idx--;
            if (idx < 0) return;
            textBoxProgSecNum.Text = sections.sections[idx].number.ToString("D03");
            labelProgSecType.Text = secTypeText(sections.sections[idx].type, sections.sections[idx].size);
            textBoxProgSecVal.Text = sections.sections[idx].value;
        }

        /// <summary>
        /// The chosen folder goes into setup.progFolder, which the template open and save dialogs
        /// use as their starting directory. Cancelling leaves both the setting and the box
        /// unchanged.
        /// </summary>
        private void textBoxProgFolder_MouseClick(object sender, MouseEventArgs e)
        {
            string sd;
            FolderBrowserDialog folderBrowserDialog1 = new FolderBrowserDialog();

            DialogResult result = folderBrowserDialog1.ShowDialog();
            if (result == DialogResult.OK)
            {
                sd = folderBrowserDialog1.SelectedPath;
                setup.progFolder = sd;
                textBoxProgFolder.Text = sd;
            }
        }

        /// <summary>
        /// Writes the sections to the file name progFname builds for the current equip, with no
        /// dialog. An empty list writes nothing.
        /// </summary>
        private void buttonProgSave_Click(object sender, EventArgs e)
        {
            if (sections.sections.Count == 0) return;
            sections.saveToExcel(progFname(equip));
        }

        /// <summary>
        /// updateProgInfo runs even when loadFromExcel reports failure, so the display reflects
        /// whatever state the load left in sections.
        /// </summary>
        private void buttonProgLoadTemplate_Click(object sender, EventArgs e)
        {
            OpenFileDialog openFileDialog1 = new OpenFileDialog();
            openFileDialog1.InitialDirectory = setup.progFolder;
            openFileDialog1.Filter = "Archivos Excel (*.xlsx)|*.xlsx";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;
            openFileDialog1.Title = "Plantilla de programacion";
            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                Cursor.Current = Cursors.WaitCursor;
                if (!sections.loadFromExcel(openFileDialog1.FileName))
                {
                    MessageBox.Show("Archivo de programacion invalido", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                updateProgInfo();
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Unlike buttonProgSave_Click, the user chooses the path, and the write goes through
        /// saveProgToFile.
        /// </summary>
        private void buttonProgSaveTemplate_Click(object sender, EventArgs e)
        {
            if (sections.sections.Count == 0) return;
            SaveFileDialog saveFileDialog1 = new SaveFileDialog();
            saveFileDialog1.InitialDirectory = setup.progFolder;
            saveFileDialog1.Filter = "Archivos Excel (*.xlsx)|*.xlsx";
            saveFileDialog1.FilterIndex = 1;
            saveFileDialog1.RestoreDirectory = true;
            saveFileDialog1.Title = "Plantilla de programacion";
            if (saveFileDialog1.ShowDialog() == DialogResult.OK)
            {
                saveProgToFile(saveFileDialog1.FileName);
            }
        }

        /// <summary>
        /// Builds a dotted version from three hexadecimal fields at fixed offsets in an FWUI or
        /// FWUA reply: two characters at 21, three at 23 and three at 26. For example, fields "0A",
        /// "00F" and "010" give "10.15.16". A reply shorter than 31 characters, or any field that
        /// is not hexadecimal, gives "Invalida" instead of throwing.
        /// </summary>
        private string getFwVerFromFwu(string fwu)
        {
            //FUEL                332322167  226 196   808 FF
            // 0123456789012345678901234567890
            if (fwu.Length < 31) return "Invalida";
            string ver;
            string v0 = fwu.Substring(21, 2);
            string v1= fwu.Substring(23, 3);
            string v2 = fwu.Substring(26, 3);
            int iv0, iv1, iv2;
            try
            {
                iv0 = UInt16.Parse(v0, System.Globalization.NumberStyles.HexNumber);
                iv1 = UInt16.Parse(v1, System.Globalization.NumberStyles.HexNumber);
                iv2 = UInt16.Parse(v2, System.Globalization.NumberStyles.HexNumber);
            }
            catch
            {
                return "Invalida";
            }
            ver = iv0.ToString() + "." + iv1.ToString() + "." + iv2.ToString();
            return ver;
        }

        /// <summary>
        /// Reads both firmware records from the device. A reply is kept only when its command
        /// succeeds; otherwise the empty string fails the length test. A failure of either command
        /// therefore shows one error and leaves both boxes as they were.
        /// </summary>
        private void buttonUpdFotaInfo_Click(object sender, EventArgs e)
        {
            string fwui = "";
            string fwua = "";
            
            if (execCmd("FWUI", 5000)) fwui = server.receiveData();
            if (execCmd("FWUA", 5000)) fwua = server.receiveData();
            if ((fwui.Length < 31) || (fwua.Length < 31))
            {
                MessageBox.Show("No se pudo leer la informacion de FOTA", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            // Character 30 of each reply is a flag. For the FWUI record, anything but '1' is
            // reported as an invalid image, and no version is shown. For the FWUA record, '1'
            // selects the "Actualizada" suffix and any other character selects "Original".
            if (fwui[30] != '1') textBoxFotaInfoI.Text = "Imágen de firmware invalida";
            else textBoxFotaInfoI.Text = getFwVerFromFwu(fwui);

            if (fwua[30] == '1') textBoxFotaInfoA.Text = getFwVerFromFwu(fwua) + " Actualizada";
            else textBoxFotaInfoA.Text = getFwVerFromFwu(fwua) + " Original";
        }

        /// <summary>
        /// Refreshes the remaining time, percentage and bar from the block counters in fwu. The
        /// estimate scales elapsed seconds by remaining blocks over blocks done: 40 s elapsed with
        /// 100 of 500 blocks sent gives (500 - 100) * 40 / 100 = 160 s. Multiplying before dividing
        /// keeps integer precision. With no block done yet, the seconds label is blanked instead of
        /// dividing by zero.
        /// </summary>
        private void updFotaBar()
        {
            if (fwu.fwuBlockCount == 0)labelFotaSeconds.Text = "";
            else
            {
                // The cast to int keeps only elapsed differences meaningful, so only the
                // subtraction from fotaStartSec is used.
                int curSec = (int)(DateTime.Now.Ticks / TimeSpan.TicksPerSecond);
                curSec -= fotaStartSec;
                curSec = (int)(fwu.fwuTotalBlk - fwu.fwuBlockCount) * curSec / fwu.fwuBlockCount;
                labelFotaSeconds.Text = "restan " + curSec.ToString() + " s";
            }
            // Integer percentage, rounded down: 100 of 500 blocks gives 20 %. The bar value uses
            // the same ratio scaled to its Maximum, so it stays in range as long as fwuBlockCount
            // does not exceed fwuTotalBlk.
            labelFotaProgress.Text = ((100 * fwu.fwuBlockCount) / (int)fwu.fwuTotalBlk).ToString() + " %";
            
            progressBarFota.Value = (progressBarFota.Maximum * fwu.fwuBlockCount) / (int)fwu.fwuTotalBlk;
            progressBarFota.Visible = true;
            labelFotaProgress.Visible = true;
            labelFotaSeconds.Visible = true;
        }

        /// <summary>
        /// Hides the progress controls that updFotaBar makes visible.
        /// </summary>
        private void fotaBarOff()
        {
            progressBarFota.Visible = false;
            labelFotaProgress.Visible = false;
            labelFotaSeconds.Visible = false;
        }

        /// <summary>
        /// Button state with no update in progress: start, reset and info are available, while
        /// resume and cancel are off.
        /// </summary>
        private void ctrlsFotaEnd()
        {
            buttonUpdFotaInfo.Enabled = true;
            buttonFotaStart.Enabled = true;
            buttonFotaReset.Enabled = true;
            buttonFotaResume.Enabled = false;
            buttonFotaCancel.Enabled = false;
        }

        /// <summary>
        /// Paused state, reached when a block could not be sent. Only info, resume and cancel are
        /// usable, so a new start or a reset cannot begin while fwu still holds an open stream.
        /// </summary>
        private void ctrlsFotaPause()
        {
            buttonUpdFotaInfo.Enabled = true;
            buttonFotaResume.Enabled = true;
            buttonFotaCancel.Enabled = true;
            buttonFotaStart.Enabled = false;
            buttonFotaReset.Enabled = false;
        }

        /// <summary>
        /// Running state, with all five buttons off. doFota calls Application.DoEvents, which
        /// handles queued clicks, so these disabled buttons keep another start, resume, cancel or
        /// reset from running inside the loop.
        /// </summary>
        private void ctrlsFotaRun()
        {
            buttonUpdFotaInfo.Enabled = false;
            buttonFotaResume.Enabled = false;
            buttonFotaCancel.Enabled = false;
            buttonFotaStart.Enabled = false;
            buttonFotaReset.Enabled = false;
        }

        /// <summary>
        /// Drives the update until it ends or pauses. Each pass hands the latest reply from server
        /// to fwu.procFwuStatus, which classifies it, and then redraws the progress. Finishing, a
        /// data check failure or an error closes the file stream and restores the idle buttons. A
        /// send failure or a failed block command pauses instead: the stream stays open and
        /// fwu.fwuOn stays set, so buttonFotaResume_Click can continue. On SEND_NEXT the next block
        /// command is sent, and its reply is what the next pass reads.
        /// </summary>
        private void doFota()
        {
            while (true)
            {
                FwUpdate.fwuStatus fotaRes;
                fotaRes = fwu.procFwuStatus(server.receiveData());
                updFotaBar();
                if (fotaRes == FwUpdate.fwuStatus.FINISHED_OK)
                {
                    fwu.fwuStream.Close();
                    // Total time of the update, in whole seconds from fotaStartSec.
                    int curSec = (int)(DateTime.Now.Ticks / TimeSpan.TicksPerSecond);
                    curSec -= fotaStartSec;
                    MessageBox.Show("FOTA Finalizado OK a los " + curSec.ToString() + " s", "FOTA", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    fotaBarOff();
                    ctrlsFotaEnd();
                    return;
                }
                if (fotaRes == FwUpdate.fwuStatus.CHEK_FAIL)
                {
                    fwu.fwuStream.Close();
                    MessageBox.Show("FOTA Finalizado, falla de chequeo de datos", "FOTA", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    fotaBarOff();
                    ctrlsFotaEnd();
                    return;
                }
                if (fotaRes == FwUpdate.fwuStatus.ERROR)
                {
                    fwu.fwuStream.Close();
                    // The device's reply is appended to the message so the failing response can be
                    // seen.
                    MessageBox.Show("FOTA cancelado, respuesta incorrecta, ERROR: "+server.receiveData(), "FOTA", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    fotaBarOff();
                    ctrlsFotaEnd();
                    return;
                }
                if (fotaRes == FwUpdate.fwuStatus.SEND_FAIL)
                {
                    MessageBox.Show("FOTA cancelado, respuesta incorrecta, SEND_FAIL: " + server.receiveData(), "FOTA", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    ctrlsFotaPause();
                    return;
                }
                if (fotaRes == FwUpdate.fwuStatus.SEND_NEXT)
                {
                    string nextCmd;
                    nextCmd = fwu.nextBlockCmd();
                    if (!execCmd(nextCmd, 5000))
                    {
                        MessageBox.Show("Falla de comando, puede retomar FOTA", "FOTA", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        ctrlsFotaPause();
                        return;
                    }
                }
                // The loop runs on the UI thread, so DoEvents lets the window repaint the progress
                // bar between blocks.
                Application.DoEvents();
            }
        }

        /// <summary>
        /// Starts an update from a chosen file and does nothing while fwu.fwuOn is already set. The
        /// opened stream is handed to fwu, and startCmd builds the first command from it.
        /// fwu.fwuOn, read afterwards, decides whether the update can begin. When it is false, or
        /// the command fails, the stream is closed and an error is shown. On success the start time
        /// is recorded for the estimates, and doFota runs inside this click handler until the
        /// update ends or pauses.
        /// </summary>
        private void buttonFotaStart_Click(object sender, EventArgs e)
        {
            if (fwu.fwuOn) return;
            OpenFileDialog openFileDialog1 = new OpenFileDialog();
            string startCmd = "";

            openFileDialog1.InitialDirectory = "c:\\";
            openFileDialog1.Filter = "BIN files (*.bin)|*.bin|All files (*.*)|*.*";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;
            openFileDialog1.Title = "FWU File";

            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                try
                {
                    if ((fwu.fwuStream = openFileDialog1.OpenFile()) != null)
                    {
                        startCmd = fwu.startCmd();
                    }
                }
                catch (Exception err)
                {
                    // Any exception while opening the file or building the command closes whatever
                    // stream was assigned before the error is reported.
                    if (fwu.fwuStream != null) fwu.fwuStream.Close();
                    MessageBox.Show("Error: Could not read FWU file. Original error: " + err.Message);
                    return;
                }
                if (fwu.fwuOn)
                {
                    if (!execCmd(startCmd, 5000))
                    {
                        fwu.fwuOn = false;
                        fwu.fwuStream.Close();
                        MessageBox.Show("Falla de comando, no se pudo iniciar FOTA", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                    else
                    {
                        // Seconds from DateTime ticks; updFotaBar and doFota subtract this to get
                        // elapsed time.
                        fotaStartSec = (int)(DateTime.Now.Ticks / TimeSpan.TicksPerSecond);
                        ctrlsFotaRun();
                        doFota();
                    }
                }
                else
                {
                    if (fwu.fwuStream != null) fwu.fwuStream.Close();
                    MessageBox.Show("No se pudo iniciar FOTA", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        /// <summary>
        /// Continues a paused update with the command fwu.resumeCmd() builds, and is ignored when
        /// fwu.fwuOn is clear. If the command fails, the paused buttons stay as they are, so
        /// resuming can be tried again. fotaStartSec is not reset, so the elapsed time and
        /// estimates include the pause.
        /// </summary>
        private void buttonFotaResume_Click(object sender, EventArgs e)
        {
            if (!fwu.fwuOn) return;
            string resumeCmd = fwu.resumeCmd();
            if (!execCmd(resumeCmd, 5000))
            {
                MessageBox.Show("No se pudo reanudar FOTA, vuelva a intentar", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            else
            {
                ctrlsFotaRun();
                doFota();
            }
        }

        /// <summary>
        /// After confirmation, sends the FUN999 command; its reply is not read here.
        /// </summary>
        private void buttonFotaReset_Click(object sender, EventArgs e)
        {
            DialogResult dlgRes = MessageBox.Show("Esta por resetear el equipo", "RESET", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning);
            if (dlgRes == System.Windows.Forms.DialogResult.OK) execCmd("FUN999", 5000);
        }
        /// <summary>
        /// Sets the device clock to the computer's local time. The formatted string is cut at fixed
        /// offsets into an RTC: command: hours, minutes and seconds, then a comma, then day, month
        /// and the last two digits of the year. For example, 14:07:09 becomes "RTC:140709,"
        /// followed by the six date digits. rtcStr is cleared when the command fails or
        /// chkRtcCmdResp rejects the reply, and updateRtc then shows the result.
        /// </summary>
        private void buttonSetDateTime_Click(object sender, EventArgs e)
        {
            DateTime dateTime = System.DateTime.Now;
            string dt = dateTime.ToString("dd/MM/yyyy HH:mm:ss");
            
            string cmd = "RTC:" + dt.Substring(11, 2) + dt.Substring(14, 2) + dt.Substring(17, 2) + ",";
            cmd += dt.Substring(0, 2) + dt.Substring(3, 2) + dt.Substring(8, 2);
            
            if (!execCmd(cmd, 5000))
            {
                rtcStr = "";
            }
            else
            {
                if (!chkRtcCmdResp(server.receiveData()))
                {
                    rtcStr = "";
                }
            }
            updateRtc();
        }

        /// <summary>
        /// Abandons a paused update locally: fwu.fwuOn is cleared and the stream closed, but no
        /// command is sent to the device. Among the button states here, only ctrlsFotaPause enables
        /// this button.
        /// </summary>
        private void buttonFotaCancel_Click(object sender, EventArgs e)
        {
            fwu.fwuOn = false;
            fwu.fwuStream.Close();
            fotaBarOff();
            ctrlsFotaEnd();
        }

        /// <summary>
        /// Maps the numeric code of a FAIL event to a short label. Codes 2 to 13 are named, and any
        /// other code gives "?".
        /// </summary>
        private string failName(int f)
        {
            switch (f)
            {
                case 2: return "AC";
                case 3: return "BAT";
                case 4: return "TLM";
                case 5: return "BELL-1";
                case 6: return "VAUX";
                case 7: return "CLOCK";
                case 8: return "CALLER";
                case 9: return "CEL";
                case 10:return "COMU";
                case 11: return "BUS";
                case 12: return "BELL-2";
                case 13: return "SERVER";
                default: return "?";
            }
        }

        /// <summary>
        /// Rebuilds one EVT: reply into a fixed-width listing line, taking fields by position.
        /// These are eight characters at 4, eight at 13 and one character at 22, then, from 24, an
        /// event type up to the first comma. After that comma, the first character follows "P", and
        /// the text from two characters on is the value. For "EVT:AAAAAAAA BBBBBBBB C,FAIL,1,5" the
        /// result is "AAAAAAAA BBBBBBBB  C-FAIL (BELL-1)" padded to 40 characters, then "P1  5".
        /// The reply must hold these fields and the comma, or Substring throws.
        /// </summary>
        private string formatEventLine(string srvLine)
        {
            string eventLine;
            string type;
            string val;
            eventLine = srvLine.Substring(4, 8) + " " + srvLine.Substring(13, 8) + "  " + srvLine[22] + "-";
            srvLine = srvLine.Substring(24);
            int idx = srvLine.IndexOf(',');
            type = srvLine.Substring(0, idx);
            eventLine += type;
            srvLine = srvLine.Substring(idx + 1);
            val = srvLine.Substring(2);
            if (type == "FAIL")
            {
                // A FAIL value that is not a number leaves the line without a label instead of
                // stopping the listing.
                try
                {
                    eventLine += " ("+failName(Int32.Parse(val))+")";
                }
                catch
                {
                }
            }
            // Padding keeps the P column aligned across lines of different length.
            eventLine = eventLine.PadRight(40);
            eventLine += "P" + srvLine[0] + "  " + val;
            return eventLine;
        }

        /// <summary>
        /// Reads the requested number of events one command at a time. The first command carries
        /// the count as four digits, so 12 becomes "EVT:0012", and each later one is a bare "EVT".
        /// The loop stops at the first failed command, or at a reply that is shorter than four
        /// characters or does not start with "EVT:", and keeps the lines already listed. A
        /// non-numeric count, or one below 1, returns before the listing is cleared.
        /// </summary>
        private void buttonReadEvents_Click(object sender, EventArgs e)
        {
            int nEvents;
            try
            {
                nEvents = Int32.Parse(textBoxNEvents.Text);
            }
            catch
            {
                return;
            }
            if (nEvents < 1) return;
            textBoxEventListing.Clear();
            string cmd = "EVT:" + nEvents.ToString("D04");
            for (int n = 0; n < nEvents; n++)
            {
                if (!execCmd(cmd, 5000)) return;
                if (server.receiveData().Length < 4) return;
                if (server.receiveData().Substring(0, 4) != "EVT:") return;
                textBoxEventListing.AppendText(formatEventLine(server.receiveData()) + "\r\n");
                cmd = "EVT";
            }
        }

        private void clrBat()
        {
            textBoxBatVin.Text = "";
            textBoxBatVChrg.Text = "";
            textBoxBatVTest.Text = "";
            textBoxBatIChrg.Text = "";
            labelBatStatus.Visible = false;
        }

        private void buttonUpdBat_Click(object sender, EventArgs e)
        {
            string stsb ="";
            if (execCmd("STSB", 5000)) stsb = server.receiveData();
            if ((stsb.Length != 28) || (stsb[5] != 'S') || (stsb[11] != 'C') || (stsb[17] != 'T') || (stsb[23] != 'I'))
            {
                MessageBox.Show("No se pudo leer la informacion de batería", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                clrBat();
                return;
            }
            int vin, vch, vte, ic;
            try
            {
                vin = Int32.Parse(stsb.Substring(6, 4));
                vch = Int32.Parse(stsb.Substring(12, 4));
                vte = Int32.Parse(stsb.Substring(18, 4));
                ic = Int32.Parse(stsb.Substring(24, 4));
            }
            catch
            {
                MessageBox.Show("No se pudo leer la informacion de batería", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                clrBat();
                return;
            }
            // Voltages arrive in tenths of a volt, so 138 shows as 13.8 V; the current is shown as
            // is, in mA.
            textBoxBatVin.Text = (vin / 10.0).ToString() + " V";
            textBoxBatVChrg.Text = (vch / 10.0).ToString() + " V";
            textBoxBatVTest.Text = (vte / 10.0).ToString() + " V";
            textBoxBatIChrg.Text = ic.ToString() + " mA";

            // With vte under 120 (12.0 V) the battery is reported low. The cause is then chosen by
            // ic above 500, then vin under 135, and otherwise a charger fault.
            if (vte < 120)
            {
                if (ic > 500) labelBatStatus.Text = "Bateria baja, cargando";
                else if (vin < 135) labelBatStatus.Text = "Bateria baja, descargandose";
                else labelBatStatus.Text = "Bateria baja, falla de cargador";
                labelBatStatus.ForeColor = Color.Red;
            }
            else
            {
                // Otherwise the first matching rule wins: ic over 100 with vch under 135, then ic
                // over 50 with vch at least 135, then ic under 50 with vch at least 135, then vin
                // under 135. For example, vte 128, vch 137 and ic 30 give "Bateria cargada" in
                // green. An ic of exactly 50 with vch at least 135 matches neither charging rule
                // and falls through to the vin test.
                if ((ic > 100) && (vch < 135)) { labelBatStatus.Text = "Bateria OK, carga por corriente"; labelBatStatus.ForeColor = Color.Blue; }
                else if ((ic > 50) && (vch >= 135)) { labelBatStatus.Text = "Bateria OK, carga a flote"; labelBatStatus.ForeColor = Color.Blue; }
                else if ((ic < 50) && (vch >= 135)) { labelBatStatus.Text = "Bateria cargada"; labelBatStatus.ForeColor = Color.Green; }
                else if (vin < 135) { labelBatStatus.Text = "Bateria OK, descargandose"; labelBatStatus.ForeColor = Color.Blue; }
                else { labelBatStatus.Text = "Problema de bateria o cargador"; labelBatStatus.ForeColor = Color.Red; }
            }

            labelBatStatus.Visible = true;
        }

        /// <summary>
        /// Reads the range of controls given by the from and to boxes; a non-numeric bound returns
        /// without doing anything.
        /// </summary>
        private void buttonCtrlsUpld_Click(object sender, EventArgs e)
        {
            int fromIdx, toIdx;
            try
            {
                fromIdx = Int32.Parse(textBoxCtrlFrom.Text);
                toIdx = Int32.Parse(textBoxCtrlTo.Text);
            }
            catch
            {
                return;
            }

            // Controls read from the panel are saved at once to the file for this equipment, so a
            // later load through buttonCtrlsLoad_Click finds them.
            uploadControls(fromIdx, toIdx);
            saveCtrlsToFile(ctrlsFname(equip));
        }

        /// <summary>
        /// Reloads the controls from the file for the current equip, the same file
        /// buttonCtrlsUpld_Click writes.
        /// </summary>
        private void buttonCtrlsLoad_Click(object sender, EventArgs e)
        {
            Cursor.Current = Cursors.WaitCursor;
            if (!remCtrls.loadFromExcel(ctrlsFname(equip)))
            {
                MessageBox.Show("Archivo de controles invalido", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            Cursor.Current = Cursors.Default;

        }

        /// <summary>
        /// Sends the range of control codes to the device after confirmation; a non-numeric bound
        /// returns before asking.
        /// </summary>
        private void buttonCtrlsDwnLoad_Click(object sender, EventArgs e)
        {
            DialogResult dlgRes;
            int fromIdx, toIdx;
            try
            {
                fromIdx = Int32.Parse(textBoxCtrlFrom.Text);
                toIdx = Int32.Parse(textBoxCtrlTo.Text);
            }
            catch
            {
                return;
            }
            dlgRes = MessageBox.Show("Se van a enviar codigos de controles al equipo\n¿Esta seguro?", "RCC Download", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning);
            if (dlgRes != System.Windows.Forms.DialogResult.OK) return;
            ctrlsDownload(fromIdx, toIdx);
        }

        /// <summary>
        /// One button both starts and aborts teaching, depending on doingTeach. When starting, a
        /// code that ctrlIsErased reports as in use turns the box red and needs confirmation to
        /// overwrite. If teachControl succeeds and automatic advance is checked, the box moves to
        /// remCtrls.nextControl, capped at 999. PerformClick then starts teaching that code at
        /// once, so codes are taught in a chain until one fails, one is declined or advance is
        /// unchecked.
        /// </summary>
        private void buttonCtrlsTeach_Click(object sender, EventArgs e)
        {
            if (doingTeach)
            {
                teachAbort();
                doingTeach = false;
                buttonCtrlsTeach.Text = "Teaching";
            }
            else
            {
                int ctrlIdx;
                try
                {
                    ctrlIdx = Int32.Parse(textBoxCtrlTeach.Text);
                }
                catch
                {
                    return;
                }
                if (ctrlIsErased(ctrlIdx))
                {
                    textBoxCtrlTeach.ForeColor = Color.Black;
                }
                else
                {
                    textBoxCtrlTeach.ForeColor = Color.Red;
                    DialogResult dlgRes = MessageBox.Show("Codigo ocupado\n¿Esta seguro que quiere regrabarlo?", "Teaching de Controles", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning);
                    if (dlgRes != System.Windows.Forms.DialogResult.OK) return;
                }

                if (teachControl(ctrlIdx) && checkBoxNextAuto.Checked)
                {
                    ctrlIdx = remCtrls.nextControl(ctrlIdx);
                    // Any index above 998 is pinned to 999, so 1003 becomes 999.
                    if (ctrlIdx > 998) ctrlIdx = 999;
                    // Setting Text also fires textBoxCtrlTeach_TextChanged, which recolours the
                    // box when doingTeach is false.
                    textBoxCtrlTeach.Text = ctrlIdx.ToString();
                    if (ctrlIsErased(ctrlIdx)) textBoxCtrlTeach.ForeColor = Color.Black;
                    else textBoxCtrlTeach.ForeColor = Color.Red;

                    buttonCtrlsTeach.PerformClick();
                }
            }
        }

        /// <summary>
        /// Erases the code in the box after confirmation, and is ignored while teaching. The
        /// confirmation is asked even for a code that is already erased. With automatic advance,
        /// the box then moves to the next code, capped at 999. Without it, the box turns black, as
        /// for an erased code.
        /// </summary>
        private void buttonCtrlsDelete_Click(object sender, EventArgs e)
        {
            if (doingTeach) return;
            int ctrlIdx;
            try
            {
                ctrlIdx = Int32.Parse(textBoxCtrlTeach.Text);
            }
            catch
            {
                return;
            }
            DialogResult dlgRes = MessageBox.Show("Codigo ocupado\n¿Esta seguro que quiere borrarlo?", "Teaching de Controles", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning);
            if (dlgRes != System.Windows.Forms.DialogResult.OK) return;
            ctrlErase(ctrlIdx);
            if (checkBoxNextAuto.Checked)
            {
                ctrlIdx = remCtrls.nextControl(ctrlIdx);
                if (ctrlIdx > 998) ctrlIdx = 999;
                textBoxCtrlTeach.Text = ctrlIdx.ToString();
                if (ctrlIsErased(ctrlIdx)) textBoxCtrlTeach.ForeColor = Color.Black;
                else textBoxCtrlTeach.ForeColor = Color.Red;
            }
            else textBoxCtrlTeach.ForeColor = Color.Black;
        }

        /// <summary>
        /// Moves the box to remCtrls.nextControl, capped at 999, and colours it red when that code
        /// is in use or black when erased. Ignored while teaching.
        /// </summary>
        private void buttonCtrlInc_Click(object sender, EventArgs e)
        {
            if (doingTeach) return;
            int ctrlIdx;
            try
            {
                ctrlIdx = Int32.Parse(textBoxCtrlTeach.Text);
            }
            catch
            {
                return;
            }
            ctrlIdx = remCtrls.nextControl(ctrlIdx);
            if (ctrlIdx > 998) ctrlIdx = 999;
            textBoxCtrlTeach.Text = ctrlIdx.ToString();
            if (ctrlIsErased(ctrlIdx)) textBoxCtrlTeach.ForeColor = Color.Black;
            else textBoxCtrlTeach.ForeColor = Color.Red;
        }

        /// <summary>
        /// Same as the increment button, but uses remCtrls.prevControl and has no upper cap.
        /// </summary>
        private void buttonCtrlDec_Click(object sender, EventArgs e)
        {
            if (doingTeach) return;
            int ctrlIdx;
            try
            {
                ctrlIdx = Int32.Parse(textBoxCtrlTeach.Text);
            }
            catch
            {
                return;
            }
            ctrlIdx = remCtrls.prevControl(ctrlIdx);
            textBoxCtrlTeach.Text = ctrlIdx.ToString();
            if (ctrlIsErased(ctrlIdx)) textBoxCtrlTeach.ForeColor = Color.Black;
            else textBoxCtrlTeach.ForeColor = Color.Red;
        }

        private void buttonEqSeekNext_Click(object sender, EventArgs e)
        {
            findNext();
        }

        private void buttonEqSeekPrev_Click(object sender, EventArgs e)
        {
            findPrev();
        }

        /// <summary>
        /// Recolours the box as the user types. Text that is not a number, or any change while
        /// teaching, leaves the colour unchanged.
        /// </summary>
        private void textBoxCtrlTeach_TextChanged(object sender, EventArgs e)
        {
            if (doingTeach) return;
            int ctrlIdx;
            try
            {
                ctrlIdx = Int32.Parse(textBoxCtrlTeach.Text);
            }
            catch
            {
                return;
            }
            if (ctrlIsErased(ctrlIdx)) textBoxCtrlTeach.ForeColor = Color.Black;
            else textBoxCtrlTeach.ForeColor = Color.Red;

        }

        /// <summary>
        /// Loads controls from a chosen Excel template. As with the programming template,
        /// updateProgInfo runs even after a failed load.
        /// </summary>
        private void buttonCtrlsLoadTemplate_Click(object sender, EventArgs e)
        {
            OpenFileDialog openFileDialog1 = new OpenFileDialog();
            openFileDialog1.InitialDirectory = setup.progFolder;
            openFileDialog1.Filter = "Archivos Excel (*.xlsx)|*.xlsx";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;
            openFileDialog1.Title = "Plantilla de controles";
            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                Cursor.Current = Cursors.WaitCursor;
                if (!remCtrls.loadFromExcel(openFileDialog1.FileName))
                {
                    MessageBox.Show("Archivo de controles invalido", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                updateProgInfo();
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Writes the controls to a user-chosen path through saveCtrlsToFile.
        /// </summary>
        private void buttonCtrlsSaveTemplate_Click(object sender, EventArgs e)
        {
            SaveFileDialog saveFileDialog1 = new SaveFileDialog();
            saveFileDialog1.InitialDirectory = setup.progFolder;
            saveFileDialog1.Filter = "Archivos Excel (*.xlsx)|*.xlsx";
            saveFileDialog1.FilterIndex = 1;
            saveFileDialog1.RestoreDirectory = true;
            saveFileDialog1.Title = "Plantilla de controles";
            if (saveFileDialog1.ShowDialog() == DialogResult.OK)
            {
                saveCtrlsToFile(saveFileDialog1.FileName);
            }
        }

        /// <summary>
        /// Each LED handler here passes its own fixed number, 16 through 32, to toggleBypass; the
        /// handler for 16 comes last.
        /// </summary>
        private void ledZ17_Click(object sender, EventArgs e)
        {
            toggleBypass(17);
        }

        private void ledZ18_Click(object sender, EventArgs e)
        {
            toggleBypass(18);
        }

        private void ledZ19_Click(object sender, EventArgs e)
        {
            toggleBypass(19);
        }

        private void ledZ20_Click(object sender, EventArgs e)
        {
            toggleBypass(20);
        }

        private void ledZ21_Click(object sender, EventArgs e)
        {
            toggleBypass(21);
        }

        private void ledZ22_Click(object sender, EventArgs e)
        {
            toggleBypass(22);
        }

        private void ledZ23_Click(object sender, EventArgs e)
        {
            toggleBypass(23);
        }

        private void ledZ24_Click(object sender, EventArgs e)
        {
            toggleBypass(24);
        }

        private void ledZ25_Click(object sender, EventArgs e)
        {
            toggleBypass(25);
        }

        private void ledZ26_Click(object sender, EventArgs e)
        {
            toggleBypass(26);
        }

        private void ledZ27_Click(object sender, EventArgs e)
        {
            toggleBypass(27);
        }

        private void ledZ28_Click(object sender, EventArgs e)
        {
            toggleBypass(28);
        }

        private void ledZ29_Click(object sender, EventArgs e)
        {
            toggleBypass(29);
        }

        private void ledZ30_Click(object sender, EventArgs e)
        {
            toggleBypass(30);
        }

        private void ledZ31_Click(object sender, EventArgs e)
        {
            toggleBypass(31);
        }

        private void ledZ32_Click(object sender, EventArgs e)
        {
            toggleBypass(32);
        }

        private void ledZ16_Click(object sender, EventArgs e)
        {
            toggleBypass(16);
        }
    }
}
