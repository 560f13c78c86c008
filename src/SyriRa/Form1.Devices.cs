/*
 * Drives a remote alarm panel through `server` and keeps a list of panels with their details. Each
 * exchange is the same: execCmd sends a text command with a timeout, server.receiveData returns
 * the reply, a chk* helper checks it, and showCommError reports a bad reply. Program sections
 * (PRG) and remote controls (RCCC) are uploaded and downloaded one item at a time with a progress
 * bar, and Application.DoEvents keeps the window live during these loops. Status commands fill the
 * zones, memory, bypass and pgms bitmasks, which then drive the LED colours. The working copy
 * `equip` sits between the panel's text boxes and eqList.list at position eqIndex, and every
 * switch of panel resets the connection state.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using PrisaVik;

namespace SyriRa
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Reads one remote control from the panel and stores it in remCtrls. Numbers below 50,
        /// above 999 or from 98 to 149 are refused before anything is sent.
        /// </summary>
        private bool progUploadControl(int i)
        {
            string s = "";
            int control;
            string code;

            if (i < 50 || i > 999) 
                return false;

            if (i > 97 && i < 150) 
                return false; 

            // D03 pads to three digits, so control 52 becomes "RCCC052".
            s = "RCCC" + i.ToString("D03");


            if(!execCmd(s,3000)) 
                return false;

            // chkRcccCmdResp gives the control number the reply refers to, or a negative value on
            // a bad reply.
            control = chkRcccCmdResp(server.receiveData());
            if (control < 0)
            {
                showCommError();
                return false;
            }

            // The code is everything after the first eight characters, which is the length of a
            // prefix such as "RCCC052:"; a reply of eight characters or fewer gives an empty code.
            if (server.receiveData().Length > 8)
                code = server.receiveData().Substring(8);
            else
                code = "";



            // A valid code is stored and the result of setControl is returned. For an invalid
            // code, invalidCtrlCode decides whether the transfer goes on (true) or stops (false).
            if (validateCtrlCode(code))
                return remCtrls.setControl(control,code);
            else
            if (!invalidCtrlCode(i,code))
                return false;
           
            return true;
        }

        /// <summary>
        /// Sends section i of sections.sections to the panel as "PRG", the three-digit section
        /// number, a colon and the stored value, e.g. number 7 with value "0A1B" gives
        /// "PRG007:0A1B".
        /// </summary>
        private bool progDownloadKnown(int i)
        {
            string cmd = "";
            cmd = "PRG" + sections.sections[i].number.ToString("D03") + ":" + sections.sections[i].value;

            if (!execCmd(cmd, 3000))
                return false;

            if (chkPrgCmdResp(server.receiveData()) <0) {
                showCommError();
                return false;
            }

            return true;
        }

        /// <summary>
        /// Sends control i with its code from remCtrls in the same "RCCC" number ":" code form that
        /// progUploadControl parses on the way in.
        /// </summary>
        private bool ctrlDownload(int i)
        {
            string cmd = "";
            cmd = "RCCC" + i.ToString("D03") + ":" + remCtrls.getCode(i);

            if (!execCmd(cmd, 3000))
                return false;

            if (chkRcccCmdResp(server.receiveData()) <0) {
                showCommError();
                return false;
            }

            return true;
        }

        /// <summary>
        /// Downloads every known section in list order and returns false at the first failure,
        /// without the completion message.
        /// </summary>
        private bool progDownloadKnown()
        {
            int i;
            int prog;
 
            progressBarProg.Value = 0;
            progressBarProg.Visible = true;

            for (i = 0; i < sections.sections.Count; i++)
            {
                if (!progDownloadKnown(i))
                    return false;

                prog = progressBarProg.Maximum*i / sections.sections.Count;
                if (prog > progressBarProg.Maximum)
                    prog = progressBarProg.Maximum;

                progressBarProg.Value = prog;
                // Lets the form repaint and handle input between sections, because the loop runs
                // on the UI thread.
                Application.DoEvents();

            }

            progressBarProg.Value = progressBarProg.Maximum;
            MessageBox.Show("Download completado","OK",MessageBoxButtons.OK,MessageBoxIcon.Information);
            progressBarProg.Visible = false;

            return true;
        }

        /// <summary>
        /// Downloads the controls from first to last. n, the number of controls in that interval,
        /// is used only to scale the progress bar, and an empty interval returns false before
        /// anything is shown.
        /// </summary>
        private bool ctrlsDownload(int first, int last)
        {
            int i;
            int n;
            int prog;
            int j;

            n = remCtrls.controlsInInterval(first, last);
            if (n <= 0)
                return false;

            progressBarCtrls.Value = 0;
            progressBarCtrls.Visible = true;


            // The first number is always sent as it stands. Each later number comes from
            // remCtrls.nextControl, so the loop ends once that returns a value above last.
            i = first;
            j = 0;
            
            while ( i <= last){
                    if (!ctrlDownload(i))
                        return false;

                    // j counts the controls already sent. With n = 5 and Maximum 100 the bar goes
                    // 0, 20, 40, 60, 80, and then 100 after the loop.
                    prog = progressBarCtrls.Maximum * j / n;
                    if (prog > progressBarCtrls.Maximum)
                        prog = progressBarCtrls.Maximum;
                    progressBarCtrls.Value = prog;
                    Application.DoEvents();


                    i = remCtrls.nextControl(i);
                    j++;
                }
            
            progressBarCtrls.Value = progressBarCtrls.Maximum;
            MessageBox.Show("Download completado", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information);
            progressBarCtrls.Visible = false;


            return true;
        }

        
        /// <summary>
        /// The reverse of progDownloadKnown(): re-reads from the panel each section already listed
        /// in sections.sections, with the same progress steps and the same stop at the first
        /// failure.
        /// </summary>
        private bool progUploadKnown()
        {
            int i;
            int prog;

            progressBarProg.Value = 0;
            progressBarProg.Visible = true;

            for (i = 0; i < sections.sections.Count; i++)
            {
                if (!progUploadKnown(i))
                    return false;

                prog = progressBarProg.Maximum * i / sections.sections.Count;
                if (prog > progressBarProg.Maximum)
                    prog = progressBarProg.Maximum;
                progressBarProg.Value = prog;
                Application.DoEvents();

            }

            progressBarProg.Value = progressBarProg.Maximum;
            MessageBox.Show("Upload completado","OK",MessageBoxButtons.OK,MessageBoxIcon.Information);
            progressBarProg.Visible = false;

            return true;

        }

        /// <summary>
        /// The reverse of ctrlsDownload: walks the same control numbers from first to last and
        /// reads each one through progUploadControl, so numbers in the refused ranges stop the
        /// whole upload.
        /// </summary>
        private bool uploadControls(int first, int last)
        {

            int i;
            int n;
            int prog;
            int j;

            n = remCtrls.controlsInInterval(first, last);
            if (n <= 0)
                return false;

            progressBarCtrls.Value = 0;
            progressBarCtrls.Visible = true;


            i = first;
            j = 0;

            while (i <= last)
            {
                if (!progUploadControl(i))
                    return false;

                prog = progressBarCtrls.Maximum * j / n;
                if (prog > progressBarCtrls.Maximum)
                    prog = progressBarCtrls.Maximum;
                progressBarCtrls.Value = prog;
                Application.DoEvents();


                i = remCtrls.nextControl(i);
                j++;
            }

            progressBarCtrls.Value = progressBarCtrls.Maximum;
            MessageBox.Show("Upload completado", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information);
            progressBarCtrls.Visible = false;

            return true;
        }

        /// <summary>
        /// Runs a teach cycle for one control. A low 400 Hz beep marks a control that is not in
        /// remCtrls or a teach that could not be started.
        /// </summary>
        private bool teachControl(int ctrl)
        {
           
            int n;
            n = remCtrls.controlsInInterval(ctrl, ctrl);
            if (n <= 0)
            {
                Console.Beep(400, 500);
                return false;
            }

            if (!progTeachControl(ctrl))
            {
                Console.Beep(400, 500);
                return false;
            }

            // doingTeach and the gold "Aborta teach" button mark the waiting phase, and both are
            // reset once progTeachBusy reports false.
            doingTeach = true;
            buttonCtrlsTeach.Text = "Aborta teach";
            buttonCtrlsTeach.BackColor = Color.Gold;

            Console.Beep(1800, 100);

            // Busy-waits while still pumping window messages, so clicks, including on
            // buttonCtrlsTeach, are handled during the teach.
            while (progTeachBusy())
                Application.DoEvents();
            
            Console.Beep(1200, 200);

            doingTeach = false;
            buttonCtrlsTeach.Text = "Teaching";
            buttonCtrlsTeach.BackColor = Color.Transparent;



            // A control that is not erased after the teach counts as learned: its text box turns
            // red and the method returns true. An erased control returns false.
            if (!ctrlIsErased(ctrl))
            {
                textBoxCtrlTeach.ForeColor = Color.Red;
                return true;
            }

            return false;

        }

        /// <summary>
        /// Refreshes the zone LEDs. Both the bypass query (BYP) and the zone status query (STSZ)
        /// must succeed, in that order, before updateAllZones runs; a failure leaves the LEDs as
        /// they were.
        /// </summary>
        private void refreshZones()
        {

            if (!execCmd("BYP", 5000))
                return;

            if (!chkBypassCmdResp(server.receiveData()))
            {
                showCommError();
                return;
            }


            if (!execCmd("STSZ", 5000))
                return;

            if (!chkStsZCmdResp(server.receiveData()))
            {
                showCommError();
                return;
            }

            updateAllZones();

        }
        private void updateFailures()
        {
            textBoxFailures.Text = failures;
        }

        /// <summary>
        /// Only the STSA query is required. An STSM or STSF command that fails to execute is
        /// skipped, but a reply that fails its check stops the refresh before any display is
        /// updated.
        /// </summary>
        private void buttonUpdStatus_Click(object sender, EventArgs e)
        {

            if (!execCmd("STSA", 5000))
                return;

            if (!chkStsResp(server.receiveData(), "STSA"))
            {
                showCommError();
                return;
            }

            if (execCmd("STSM", 5000))
            {
                if (!chkStsResp(server.receiveData(), "STSM"))
                {
                    showCommError();
                    return;
                }
            }

            if (execCmd("STSF", 5000))
            {
                if (!chkStsResp(server.receiveData(), "STSF"))
                {
                    showCommError();
                    return;
                }
            }

            updateArmStatus();
            updateFailures();
            refreshZones();
            refreshPgm();
            refreshDateTime();
        }



        /// <summary>
        /// Colours the LED of zone 1 to 32 from the bitmasks, with bit zone-1 belonging to each
        /// zone, so zone 3 uses mask 4.
        /// </summary>
        private void updateZone(int zone, bool memo)
        {
            uint z;
            Color c;

            // For zone 32, 1 << 31 is negative as an int, and the cast to uint turns it into the
            // top bit 0x80000000.
            z = (uint)(1 << (zone - 1));

            // The first match wins: memory (only when memo is true) gives yellow, then bypass
            // gives orange, then an open zone gives red, else light grey. A zone that is both
            // bypassed and open shows orange.
            if (memo && (memory & z) != 0)
                c = Color.Yellow;
            else
            if ((bypass & z) != 0)
                c = Color.Orange;
            else
            if ((zones & z) != 0)
                c = Color.Red;
            else
                c = Color.LightGray;

            // A zone number outside 1 to 32 matches no case, and no LED changes.
            switch (zone)
            {
                case 1:
                    ledZ1.BackColor = c;
                    break;
                case 2:
                    ledZ2.BackColor = c;
                    break;
                case 3:
                    ledZ3.BackColor = c;
                    break;
                case 4:
                    ledZ4.BackColor = c;
                    break;
                case 5:
                    ledZ5.BackColor = c;
                    break;
                case 6:
                    ledZ6.BackColor = c;
                    break;
                case 7:
                    ledZ7.BackColor = c;
                    break;
                case 8:
                    ledZ8.BackColor = c;
                    break;
                case 9:
                    ledZ9.BackColor = c;
                    break;
                case 10:
                    ledZ10.BackColor = c;
                    break;
                case 11:
                    ledZ11.BackColor = c;
                    break;
                case 12:
                    ledZ12.BackColor = c;
                    break;
                case 13:
                    ledZ13.BackColor = c;
                    break;
                case 14:
                    ledZ14.BackColor = c;
                    break;
                case 15:
                    ledZ15.BackColor = c;
                    break;
                case 16:
                    ledZ16.BackColor = c;
                    break;
                case 17:
                    ledZ17.BackColor = c;
                    break;
                case 18:
                    ledZ18.BackColor = c;
                    break;
                case 19:
                    ledZ19.BackColor = c;
                    break;
                case 20:
                    ledZ20.BackColor = c;
                    break;
                case 21:
                    ledZ21.BackColor = c;
                    break;
                case 22:
                    ledZ22.BackColor = c;
                    break;
                case 23:
                    ledZ23.BackColor = c;
                    break;
                case 24:
                    ledZ24.BackColor = c;
                    break;
                case 25:
                    ledZ25.BackColor = c;
                    break;
                case 26:
                    ledZ26.BackColor = c;
                    break;
                case 27:
                    ledZ27.BackColor = c;
                    break;
                case 28:
                    ledZ28.BackColor = c;
                    break;
                case 29:
                    ledZ29.BackColor = c;
                    break;
                case 30:
                    ledZ30.BackColor = c;
                    break;
                case 31:
                    ledZ31.BackColor = c;
                    break;
                case 32:
                    ledZ32.BackColor = c;
                    break;
            }
        }
        /// <summary>
        /// Sends an arm or disarm command with the user key appended, e.g. "ARMA:" and key "1234"
        /// give "ARMA:1234". The reply is checked against the command including its colon, and then
        /// the zones and arm state are refreshed.
        /// </summary>
        private void armDarmCmd(string cmd)
        {
            if (!execCmd(cmd + textBoxUserKey.Text, 5000))
                return;

            if (!chkStsResp(server.receiveData(), cmd))
            {
                showCommError();
                return;
            }

            refreshZones();
            updateArmStatus();


        }

        private void buttonArmDarm_Click(object sender, EventArgs e)
        {
            string cmd;

            // hasToDisarm makes the single arm/disarm button send either DAR: or ARMA:.
            if (!hasToDisarm)
                cmd = "ARMA:";
            else
                cmd = "DAR:";

            armDarmCmd(cmd);
        }

        private void buttonPres_Click(object sender, EventArgs e)
        {
            // Present (ARMS:) and night (ARMN:) arming are ignored while hasToDisarm is set.
            if (hasToDisarm)
                return;

            armDarmCmd("ARMS:");

        }

        private void buttonNight_Click(object sender, EventArgs e)
        {
            if (hasToDisarm)
                return;

            armDarmCmd("ARMN:");

        }

        /// <summary>
        /// Only zones 9 to 15 have click handlers here that toggle the bypass.
        /// </summary>
        private void ledZ9_Click(object sender, EventArgs e)
        {
            toggleBypass(9);
        }

        private void ledZ10_Click(object sender, EventArgs e)
        {
            toggleBypass(10);
        }

        private void ledZ11_Click(object sender, EventArgs e)
        {
            toggleBypass(11);
        }

        private void ledZ12_Click(object sender, EventArgs e)
        {
            toggleBypass(12);
        }

        private void ledZ13_Click(object sender, EventArgs e)
        {
            toggleBypass(13);
        }

        private void ledZ14_Click(object sender, EventArgs e)
        {
            toggleBypass(14);
        }

        private void ledZ15_Click(object sender, EventArgs e)
        {
            toggleBypass(15);
        }

        /// <summary>
        /// Sends the current state of one PGM output from the pgms bitmask, e.g. pgm 3 with bit 2
        /// set gives "PGM3:1". The number is not padded, unlike the section and control commands.
        /// </summary>
        private void setPgm(int pgm)
        {
            string cmd = "PGM";

            cmd = cmd + pgm.ToString() + ":";
            if ((pgms & (1 << (pgm - 1))) != 0)
                cmd += "1";
            else
                cmd += "0";

            // This reply wait is 55000 ms, against 5000 ms for the status commands.
            if (!execCmd(cmd, 55000))
                return;

            if (!chkPgmNResp(server.receiveData(), pgm))
            {
                showCommError();
                return;
            }
        }

        /// <summary>
        /// The order matters: the local bit is flipped first, because setPgm reads the new state
        /// from pgms. updatePgm runs whether or not setPgm succeeded, since setPgm returns nothing.
        /// </summary>
        private void execTogglePgm(int pgm)
        {
            togglePgm(pgm);
            setPgm(pgm);
            updatePgm(pgm);
        }



        private void ledPgm1_Click(object sender, EventArgs e)
        {
            execTogglePgm(1);
        }

        private void ledPgm2_Click(object sender, EventArgs e)
        {
            execTogglePgm(2);
        }

        private void ledPgm3_Click(object sender, EventArgs e)
        {
            execTogglePgm(3);
        }

        private void ledPgm4_Click(object sender, EventArgs e)
        {
            execTogglePgm(4);
        }

        private void ledPgm5_Click(object sender, EventArgs e)
        {
            execTogglePgm(5);
        }

        private void ledPgm6_Click(object sender, EventArgs e)
        {
            execTogglePgm(6);
        }

        private void ledPgm7_Click(object sender, EventArgs e)
        {
            execTogglePgm(7);
        }

        private void ledPgm8_Click(object sender, EventArgs e)
        {
            execTogglePgm(8);
        }


        /// <summary>
        /// Empties the panel's fields, locks them for editing, shows the panel as disconnected and
        /// forgets the remote id.
        /// </summary>
        private void clrEquipCtrls()
        {
            textBoxEqName.Text = "";
            textBoxEqUid.Text = "";
            textBoxEqCriptoKey.Text = "";
            textBoxEqAddr.Text = "";
            textBoxEqLoc.Text = "";
            textBoxEqFwVer.Text = "";
            textBoxEqTel1.Text = "";
            textBoxEqTel2.Text = "";
            textBoxEqTelSm.Text = "";
            textBoxEqNumber.Text = "";

            enableEquipEdition(false);
            checkBoxEqCon.Checked = false;
            updLedsConn();
            server.remoteId = -1;
        }

        /// <summary>
        /// The key is shown as four uppercase hex digits, e.g. 0x1A2B gives "1A2B", and as an empty
        /// field when the panel is not encrypted.
        /// </summary>
        private void setCtrlsFromEquip(EquipoCR800 e)
        {
            textBoxEqName.Text = e.name;
            textBoxEqUid.Text = e.uid;
            if (e.encripted)
                textBoxEqCriptoKey.Text = e.criptoKey.ToString("X4");
            else
                textBoxEqCriptoKey.Text = "";
            textBoxEqAddr.Text = e.address;
            textBoxEqLoc.Text = e.loc;
            textBoxEqFwVer.Text = e.fwVersion;
            textBoxEqTel1.Text = e.telNum1;
            textBoxEqTel2.Text = e.telNum2;
            textBoxEqTelSm.Text = e.telNumSim;
        }
        private void setEquipFromCtrls(EquipoCR800 e)
        {
            e.name = textBoxEqName.Text;
            e.uid = textBoxEqUid.Text;
            // Any parse failure, whether an empty field, non-hex text or a value above FFFF,
            // leaves the panel unencrypted with key 0. An empty key field therefore means no
            // encryption.
            try
            {
                e.criptoKey = UInt16.Parse(textBoxEqCriptoKey.Text, System.Globalization.NumberStyles.HexNumber);
                e.encripted = true;

            }
            catch
            {
                e.criptoKey = 0;
                e.encripted = false;
            }

            e.address = textBoxEqAddr.Text;
            e.loc = textBoxEqLoc.Text;
            e.fwVersion = textBoxEqFwVer.Text;

            e.telNum1 = textBoxEqTel1.Text;
            e.telNum2 = textBoxEqTel2.Text;
            e.telNumSim = textBoxEqTelSm.Text;
        }
        private void clrEquip(EquipoCR800 e)
        {
            e.name = "";
            e.uid = "";
            e.criptoKey = 0;
            e.fwVersion = "";
            e.address = "";
            e.loc = "";
            e.encripted = false;
            e.telNum1 = "";
            e.telNum2 = "";
            e.telNumSim = "";
        }
        /// <summary>
        /// Copies every field from se into de; note the destination comes first.
        /// </summary>
        private void copyEquip(EquipoCR800 de, EquipoCR800 se)
        {
            de.name = se.name;
            de.uid = se.uid;
            de.criptoKey = se.criptoKey;
            de.fwVersion = se.fwVersion;
            de.address = se.address;
            de.loc = se.loc;
            de.encripted = se.encripted;
            de.telNum1 = se.telNum1;
            de.telNum2 = se.telNum2;
            de.telNumSim = se.telNumSim;
        }
        /// <summary>
        /// Makes list entry i the working copy `equip`, shows it with a 1-based number (index 0
        /// shows "1") and unlocks editing.
        /// </summary>
        private void getEqFromList(List<EquipoCR800> l, int i)
        {
            copyEquip(equip, l[i]);
            setCtrlsFromEquip(equip);

            textBoxEqNumber.Text = (i + 1).ToString();
            enableEquipEdition(true);
        }

        /// <summary>
        /// Saves the shown fields into `equip` and then into list slot i, so edits in the text
        /// boxes reach the list only through this call.
        /// </summary>
        private void setEqToList(List<EquipoCR800> l, int i)
        {
            setEquipFromCtrls(equip);
            copyEquip(l[i], equip);
        }
        private void clrProg()
        {
            sections.sections.Clear();
            clrPrgSec();
            updateProgInfo();
        }
        private void clrEvents()
        {
            textBoxNEvents.Clear();
            textBoxEventListing.Clear();
        }

        private void clrFota()
        {
            textBoxFotaInfoA.Clear();
            textBoxFotaInfoI.Clear();
        }

        private void clrStatus()
        {
            textBoxUserKey.Clear();
            textBoxDateTime.Clear();
            textBoxFailures.Clear();
            zones = memory = bypass = pgms = 0;
            armStatus = "";
            failures = "";
            updateAllZones();
            updateAllPgm();
            updateArmStatus();
        }
        /// <summary>
        /// Clears every per-panel view and moves forward one entry, first saving the shown edits to
        /// the current entry.
        /// </summary>
        private void nextEquip()
        {
            clrProg();
            clrBat();
            clrEvents();
            clrFota();
            clrStatus();
            if (eqList.list.Count < 1)
            {
                clrEquipCtrls();
                return;
            }

            // With no entry shown (eqIndex below 0) the first entry is loaded without saving
            // anything.
            if (eqIndex < 0)
            {
                eqIndex = 0;
            }
            else
            if (eqIndex < eqList.list.Count-1)
            {
                setEqToList(eqList.list, eqIndex);
                eqIndex++;
            }
            else
            {
                // At or past the last entry the index is clamped to the last one, which is saved
                // and shown again.
                eqIndex = eqList.list.Count - 1;
                setEqToList(eqList.list, eqIndex);
            }


            getEqFromList(eqList.list, eqIndex);
            // Every switch leaves the panel disconnected with remoteId -1, so the Connect button
            // must be used again.
            checkBoxEqCon.Checked = false;
            updLedsConn();
            server.remoteId = -1;

        }

        /// <summary>
        /// The mirror of nextEquip: index 0 or below stays at 0 without saving, an index past the
        /// end is clamped to the last entry without saving, and otherwise the edits are saved
        /// before stepping back.
        /// </summary>
        private void prevEquip()
        {
            clrProg();
            clrBat();
            clrEvents();
            clrFota();
            clrStatus();

            if (eqList.list.Count < 1)
            {
                clrEquipCtrls();
                return;
            }

            if (eqIndex <= 0)
            {
                eqIndex = 0;
            }
            else
            if (eqIndex >= eqList.list.Count)
            {
                eqIndex = eqList.list.Count - 1;
            }
            else
            {
                setEqToList(eqList.list, eqIndex);
                eqIndex--;
            }


            getEqFromList(eqList.list, eqIndex);
            checkBoxEqCon.Checked = false;
            updLedsConn();
            server.remoteId = -1;

        }

        /// <summary>
        /// Tests the entry at eqIndex against the search text, so eqIndex must be a valid list
        /// index. Selection 0 searches name, address and uid; 1, 2 and 3 search only one of them.
        /// string.Contains is ordinal and case-sensitive, and an empty search text matches every
        /// entry.
        /// </summary>
        private bool findMatch()
        {
            if (comboBoxEqSeek.SelectedIndex == 0 || comboBoxEqSeek.SelectedIndex == 1) {
                if (eqList.list[eqIndex].name.Contains(textBoxEqSeek.Text))
                    return true;
            }

            if (comboBoxEqSeek.SelectedIndex == 0 || comboBoxEqSeek.SelectedIndex == 2)
            {
                if (eqList.list[eqIndex].address.Contains(textBoxEqSeek.Text))
                    return true;
            }

            if (comboBoxEqSeek.SelectedIndex == 0 || comboBoxEqSeek.SelectedIndex == 3)
            {
                if (eqList.list[eqIndex].uid.Contains(textBoxEqSeek.Text))
                    return true;
            }

            return false;
        }
        /// <summary>
        /// These searches move eqIndex as their cursor and restore it when nothing matches, so the
        /// shown panel only changes on a hit.
        /// On a hit the edits of the shown panel are first saved into the list, as next and
        /// previous do.
        /// </summary>
        private void findFirst()
        {
            // i keeps the index of the shown entry; eqIndex is used as the loop variable. The
            // first pass starts at 0, so the shown entry itself can be the hit.
            int i;
            
            i = eqIndex;
            for(eqIndex = 0; eqIndex <eqList.list.Count;eqIndex++)
            {
                if (findMatch())
                {
                    // The save into i runs before the hit is loaded, so edits are kept even when
                    // the hit is the shown entry.
                    setEqToList(eqList.list, i);
                    getEqFromList(eqList.list, eqIndex);
                    checkBoxEqCon.Checked = false;
                    updLedsConn();
                    server.remoteId = -1;
                    return;
                }
            }

            eqIndex = i;
        }
        
        /// <summary>
        /// Starts at the entry after the shown one and stops at the end of the list, with no
        /// wrap-around.
        /// </summary>
        private void findNext()
        {
            int i;

            i = eqIndex;
            while (eqIndex <eqList.list.Count -1)
            {
                eqIndex++;
                if (findMatch())
                {
                    setEqToList(eqList.list, i);
                    getEqFromList(eqList.list, eqIndex);
                    checkBoxEqCon.Checked = false;
                    updLedsConn();
                    server.remoteId = -1;
                    return;
                }
            }

            eqIndex = i;
        }

        /// <summary>
        /// Starts at the entry before the shown one and stops at index 0, with no wrap-around.
        /// </summary>
        private void findPrev()
        {
            int i;

            i = eqIndex;

            while (eqIndex > 0 )
            {
                eqIndex--;
                if (findMatch())
                {
                    setEqToList(eqList.list, i);
                    getEqFromList(eqList.list, eqIndex);
                    checkBoxEqCon.Checked = false;
                    updLedsConn();
                    server.remoteId = -1;
                    return;
                }
            }

            eqIndex = i;
        }
        /// <summary>
        /// Replaces eqList from a workbook and shows entry 0. It returns false and clears the panel
        /// both when loading fails and when the file has no entries.
        /// </summary>
        private bool readEqListFromExcel(string fname)
        {
            if (!eqList.loadFromExcel(fname))
            {
                MessageBox.Show("No puede leer lista de equpos", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                clrEquipCtrls();
                return false;
            }

            eqIndex = 0;
            if (eqList.list.Count > 0)
            {
                getEqFromList(eqList.list, 0);
                return true;
            }

            clrEquipCtrls();
            return false;
        }


        private void buttonEqSeek_Click(object sender, EventArgs e)
        {
            findFirst();
        }

        private void buttonEqPrev_Click(object sender, EventArgs e)
        {
            prevEquip();
        }

        private void buttonEqNext_Click(object sender, EventArgs e)
        {
            nextEquip();
        }

        /// <summary>
        /// Sends VER and, for a reply such as "VER:2.1", shows "2.1". Any other reply, or no reply,
        /// empties the field and returns false.
        /// </summary>
        private bool getEquipVersion()
        {
            string cmd = "VER";
            if (execCmd(cmd, 5000))
            {
                string resp = server.receiveData();
                if (resp.StartsWith("VER:"))
                {
                    textBoxEqFwVer.Text = resp.Substring(4);
                    return true;
                }
                else
                {
                    textBoxEqFwVer.Text = "";
                    return false;
                }
            }
            else
            {
                textBoxEqFwVer.Text = "";
                return false;
            }
        }


        /// <summary>
        /// The panel light follows checkBoxEqCon and the server light follows server.localId &gt;
        /// 0.
        /// </summary>
        private void updLedsConn()
        {
            if (checkBoxEqCon.Checked)
            {
                ledEqConn.Text = equip.name + " conectado";
                ledEqConn.BackColor = Color.GreenYellow;
            }
            else
            {
                ledEqConn.Text = "Equipo desconectado";
                ledEqConn.BackColor = Color.DarkGray;
            }
            if (server.localId > 0)
                LedServerConn.BackColor = Color.GreenYellow;
            else
                LedServerConn.BackColor = Color.DarkGray;
        }


        /// <summary>
        /// Connects to the shown panel by its uid and does nothing when the uid is empty.
        /// </summary>
        private void buttonEqConnect_Click(object sender, EventArgs e)
        {           

            if (equip.uid == "")
                return;

            checkBoxEqCon.Checked = false;
            Cursor.Current = Cursors.WaitCursor;
            // Old replies are flushed first, so the id reply read next belongs to this sendIdQ.
            server.flushReceiveIP();
            server.sendIdQ(equip.uid);
            if (server.receiveIp(5000))
            {
                // A positive remoteId means the server found the panel. The encryption settings
                // are taken from `equip` before VER is sent, because VER is the first command in
                // the session. The panel counts as connected only if VER succeeds.
                if (server.remoteId > 0)
                {
                    server.encript = equip.encripted;
                    server.encriptKey = equip.criptoKey;
                    checkBoxEqCon.Checked = getEquipVersion();

                }
                else
                {
                    MessageBox.Show("Equipo no conectado", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    checkBoxEqCon.Checked = false;
                }
            }
            else
            {
                MessageBox.Show("Servidor no responde", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                checkBoxEqCon.Checked = false;
            }


            updLedsConn();

            Cursor.Current = Cursors.Default;

        }

        private void buttonEqAbm3_Click(object sender, EventArgs e)
        {
            DialogResult res;
            res = System.Windows.Forms.MessageBox.Show("Confirma", "Eliminar equipo", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
            if (res == DialogResult.No)
                return;

            // Deletes the shown entry from the list in memory only; the file changes only through
            // the save button. Deleting the last entry of 3 (index 2) moves the index to 1, and
            // deleting the only entry gives -1, which clears the panel.
            if (eqIndex >= 0 && eqIndex < eqList.list.Count)
            {
                eqList.list.RemoveAt(eqIndex);
                if (eqIndex > eqList.list.Count -1)
                    eqIndex = eqList.list.Count - 1;

                if (eqIndex >= 0)
                {
                    getEqFromList(eqList.list, eqIndex);
                }
                else
                {
                    clrEquipCtrls();
                }

                checkBoxEqCon.Checked = false;
                updLedsConn();
                server.remoteId = -1;

            }
        }


        /// <summary>
        /// The add button (buttonEqAbm1) is not in this list, so it stays usable on an empty list.
        /// </summary>
        private void enableEquipEdition (bool f)
        {
            textBoxEqName.Enabled = f;
            textBoxEqAddr.Enabled = f;
            textBoxEqLoc.Enabled = f;
            textBoxEqTel1.Enabled = f;
            textBoxEqTel2.Enabled = f;
            textBoxEqUid.Enabled = f;
            textBoxEqCriptoKey.Enabled = f;
            textBoxEqTelSm.Enabled = f;
            buttonEqConnect.Enabled = f;
            buttonEqAbm2.Enabled = f;
            buttonEqAbm3.Enabled = f;
        }
        /// <summary>
        /// Inserts a blank entry after the shown one, and nextEquip then saves the shown edits and
        /// moves onto it. With 2 entries at index 1, the blank goes to index 2 and becomes the
        /// shown entry.
        /// </summary>
        private void buttonEqAbm1_Click(object sender, EventArgs e)
        {
            EquipoCR800 eq;
            eq = new EquipoCR800();
            clrEquip(eq);

            if (eqList.list.Count > 0)
                eqList.list.Insert(eqIndex + 1, eq);
            else
            {
                // On an empty list the index is set to -1, so nextEquip moves to 0 without saving
                // the blank panel over anything.
                eqList.list.Add(eq);
                eqIndex = -1;
            }

            nextEquip();
        }

        /// <summary>
        /// Yes writes the shown entry into the list and the whole list to setup.eqFile. No asks
        /// again: keeping the changes leaves them in memory unsaved, otherwise the list is reloaded
        /// from the file and every unsaved change is lost.
        /// </summary>
        private void buttonEqAbm2_Click(object sender, EventArgs e)
        {
            DialogResult res;
            res = System.Windows.Forms.MessageBox.Show("Confirma", "Guardar Cambios", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
            if (res == DialogResult.No)
            {
                res = System.Windows.Forms.MessageBox.Show("Conserva cambios", "Guardar Cambios", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                if (res == DialogResult.Yes)
                    return;

                readEqListFromExcel(setup.eqFile);
                return ;
            }

            if (eqIndex >= 0 && eqIndex < eqList.list.Count)
            {
                setEquipFromCtrls(equip);
                copyEquip(eqList.list[eqIndex], equip);
            }

            eqList.saveToExcel(setup.eqFile);
        }

        /// <summary>
        /// setup.eqFile changes only when the chosen workbook loads with at least one entry. On
        /// failure the previous file is reloaded before the error is shown.
        /// </summary>
        private bool changeEqFileToExisting()
        {
            OpenFileDialog openFileDialog1 = new OpenFileDialog();

            openFileDialog1.InitialDirectory = "c:\\";
            openFileDialog1.Filter = "Archivos Excel (*.xlsx)|*.xlsx";
            openFileDialog1.FilterIndex = 1;
            openFileDialog1.RestoreDirectory = true;
            openFileDialog1.Title = "Archivo de equipos";

            if (openFileDialog1.ShowDialog() == DialogResult.OK)
            {
                if (readEqListFromExcel(openFileDialog1.FileName))
                {
                    setup.eqFile = openFileDialog1.FileName;
                    textBoxEqFile.Text = setup.eqFile;
                    return true;
                }
                else
                {
                    readEqListFromExcel(setup.eqFile);
                    MessageBox.Show("Archivo de equipos invalido o inexistente", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }

            return false;
        }
        /// <summary>
        /// Only sets the new file name and empties the list; nothing is written until the list is
        /// saved.
        /// </summary>
        private void changeEqFileToNew()
        {
            SaveFileDialog saveFileDialog1 = new SaveFileDialog();

            saveFileDialog1.InitialDirectory = "c:\\";
            saveFileDialog1.Filter = "Archivos Excel (*.xlsx)|*.xlsx";
            saveFileDialog1.FilterIndex = 1;
            saveFileDialog1.RestoreDirectory = true;
            saveFileDialog1.Title = "Archivo de equipos";

            if (saveFileDialog1.ShowDialog() == DialogResult.OK)
            {
                setup.eqFile = saveFileDialog1.FileName;
                textBoxEqFile.Text = setup.eqFile;
                eqList.list.Clear();
                clrEquipCtrls();
            }


        }

        /// <summary>
        /// Asks for an existing file first. Answering no, cancelling the dialog or failing to load
        /// then leads to the offer to create a new file.
        /// </summary>
        private void textBoxEqFile_MouseClick(object sender, MouseEventArgs e)
        {
            DialogResult res;


            res = System.Windows.Forms.MessageBox.Show("Quiere usar un archivo existente", "Archivo de equipos", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
            if (res == DialogResult.Yes)
            {
                if (changeEqFileToExisting())
                    return;
            }

            res = System.Windows.Forms.MessageBox.Show("Quiere crear un archivo nuevo", "Archivo de equipos", MessageBoxButtons.YesNo, MessageBoxIcon.Question);
            if (res == DialogResult.Yes)
                changeEqFileToNew();


        }

        /// <summary>
        /// The settings are taken from the controls before they are written, so unsaved control
        /// edits are included.
        /// </summary>
        private void buttonSave_Click(object sender, EventArgs e)
        {
           setupFromCtrls();
           setup.save();
        }

        /// <summary>
        /// Resends all eight PGM states from pgms, in order 1 to 8, whatever their LEDs show.
        /// </summary>
        private void buttonPGMSend_Click(object sender, EventArgs e)
        {
            for (int pgm = 1; pgm <= 8; pgm++)
                setPgm(pgm);
            updateAllPgm();
        }
        /// <summary>
        /// The range uses the numbers of the first and last entries in list order, e.g. sections 5
        /// to 120 give "005-120".
        /// </summary>
        private void updateProgInfo()
        {
            int n;
            n = sections.sections.Count;
            if (n > 0)
            {
                textBoxProgInfoNSec.Text = n.ToString();
                textBoxProgInfoRange.Text = sections.sections[0].number.ToString("D3") + "-" + sections.sections[n - 1].number.ToString("D3");
                textBoxProgInfoNbytes.Text = sections.totalBytes().ToString();
            }
            else
            {
                textBoxProgInfoNSec.Text = "";
                textBoxProgInfoRange.Text = "";
                textBoxProgInfoNbytes.Text = "";
            }

        }

        /// <summary>
        /// Shows the wait cursor around the write and reports a failed save without stopping.
        /// </summary>
        private void saveProgToFile(string fname)
        {
            Cursor.Current = Cursors.WaitCursor;

            if (!sections.saveToExcel(fname))
            {
                MessageBox.Show("No se pudo salvar " + fname, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }


            Cursor.Current = Cursors.Default;

        }

        private void saveCtrlsToFile(string fname)
        {
            Cursor.Current = Cursors.WaitCursor;

            if (!remCtrls.saveToExcel(fname))
            {
                MessageBox.Show("No se pudo salvar " + fname, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }


            Cursor.Current = Cursors.Default;


        }

        /// <summary>
        /// The program buttons stay disabled while progUpload reads the device. Afterwards,
        /// whatever sections now holds is written to the shown panel's program file.
        /// </summary>
        private void buttonProgUpload_Click(object sender, EventArgs e)
        {
            clrPrgSec();
            enableProgButtons(false);
            progUpload(0, 900);
            enableProgButtons(true);
            updateProgInfo();
            saveProgToFile(progFname(equip));

        }

        /// <summary>
        /// Builds the program file path from the settings folder and the uid, e.g. uid "A1" gives
        /// folder + "\PRG_A1". No extension is added here.
        /// </summary>
        private string progFname(EquipoCR800 eq)
        {
            return setup.progFolder + "\\PRG_" + eq.uid;
        }

        /// <summary>
        /// Same as progFname with "_RCC" appended, so a panel's controls file sits beside its
        /// program file.
        /// </summary>
        private string ctrlsFname(EquipoCR800 eq)
        {
            return setup.progFolder + "\\PRG_" + eq.uid + "_RCC";
        }
        /// <summary>
        /// Loads the program file of the shown panel; an invalid file is reported and the info
        /// boxes show whatever sections then holds.
        /// </summary>
        private void buttonProgLoad_Click(object sender, EventArgs e)
        {
            clrPrgSec();
            Cursor.Current = Cursors.WaitCursor;


            if (!sections.loadFromExcel(progFname(equip)))
            {
                MessageBox.Show("Archivo de programacion invalido", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            updateProgInfo();
    

            Cursor.Current = Cursors.Default;
        }
        private  void enableProgButtons(bool ena)
        {
            buttonProgLoad.Enabled = ena;
            buttonProgUpload.Enabled = ena;
            buttonProgUploadKnown.Enabled = ena;
            buttonProgDownload.Enabled = ena;
            buttonProgSave.Enabled = ena;
        }

        /// <summary>
        /// Needs sections already listed, for example from a load or a full upload, because only
        /// those section numbers are re-read from the device.
        /// </summary>
        private void buttonUploadKnown_Click(object sender, EventArgs e)
        {
            if (sections.sections.Count == 0)
                return;

            clrPrgSec();
            enableProgButtons(false);
            progUploadKnown();
            enableProgButtons(true);
            updateProgInfo();
            saveProgToFile(progFname(equip));
        }

        private void clrPrgSec()
        {
            textBoxProgSecNum.Text = "";
            labelProgSecType.Text = "Valor";
            textBoxProgSecVal.Text = "";
        }

        private void textBoxProgSecNum_Click(object sender, EventArgs e)
        {
            clrPrgSec();
        }

        /// <summary>
        /// Text for the value label that tells the user the input format, with size in bytes. The
        /// digit types double it, so size 4 gives "8 digitos decimales"; BIN_OPT and DEC_WORD
        /// ignore size.
        /// </summary>
        private string secTypeText(progSection.secType type, int size)
        {
            switch(type)
            {
                default:
                    return "Valor";
                case progSection.secType.HEX_BYTE:
                    return size.ToString()+" valores hexadecimales de dos digitos";
                case progSection.secType.DEC_BYTE:
                    return size.ToString()+" valores decimales de tres digitos (0-255)";
                case progSection.secType.BCD_DIGIT:
                    return (2*size).ToString()+" digitos decimales";
                case progSection.secType.HEX_DIGIT:
                    return (2*size).ToString()+" digitos hexadecimales";
                case progSection.secType.BIN_OPT:
                    return "nada o hasta 8 opciones del 1 al 8";
                case progSection.secType.DEC_WORD:
                    return "Valor decimal de 5 digitos 0000-65535";
                case progSection.secType.ALPHA:
                    return "Hasta "+size.ToString()+" caracteres alfanumericos";
            }
        }
    }






}
