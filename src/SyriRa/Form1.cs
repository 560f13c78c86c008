/*
 * Windows Forms front end for a remote panel reached through a relay server, covering zones,
 * bypass, arming state, PGM outputs, clock, programming sections and remote-control codes. The
 * Connect button registers this client's uid with the RelayServer. Every later command goes
 * through execCmd, which checks both the local and the remote id, sends a text command, waits for
 * a reply, and offers retries. Callers then read server.receiveData() and pass it to one of the
 * chk*Resp parsers, which check the reply's prefix and update the shared masks (zones, bypass,
 * memory, pgms) or the status strings. The update* methods then repaint the LED buttons from those
 * fields. A reply must only be parsed after execCmd returns true, because otherwise receiveData
 * holds nothing current.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Net.NetworkInformation;
using System.Net.Sockets;
using System.Windows.Forms;
using PrisaVik;

namespace SyriRa
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Settings object. Its fields are copied to and from the Setup tab text boxes by
        /// ctrlsFromSetup and setupFromCtrls.
        /// </summary>
        SyriRaSetup setup;
        RelayServer server;
        ListaEquiposCR800 eqList;
        EquipoCR800 equip;
        int eqIndex;
        ProgSections sections;
        remoteControls remCtrls;
        /// <summary>
        /// Each of these four masks keeps item n in bit n-1, so zone 1 is bit 0 and zone 32 is bit
        /// 31. The parsers overwrite them from replies, and the LED buttons are painted from them.
        /// </summary>
        uint zones = 0;
        uint bypass = 0;
        uint memory = 0;
        uint pgms = 0;
        /// <summary>
        /// Set by chkStsResp from a status reply, for example "ARM-AWAY-NDLY". It is empty when the
        /// reply carries no recognised state.
        /// </summary>
        string armStatus = "";
        /// <summary>
        /// Everything after the fifth character of an STSF reply, or empty when the reply is no
        /// longer than five characters.
        /// </summary>
        string failures = "";
        bool hasToDisarm = false;
        bool hasMemory = false;
        FwUpdate fwu;
        int fotaStartSec;
        /// <summary>
        /// Date and time text built by chkRtcCmdResp as "dd/MM/yyyy HH:mm:ss", or "Invalida" when
        /// the RTC digits do not parse.
        /// </summary>
        string rtcStr;
        bool doingTeach = false;

        private IContainer components = null;
        private TabControl tabControl1;
        private TabPage tabPageSetup;
        private Label labelCon;
        private Button buttonConnect;
        private Button buttonSave;
        private GroupBox groupBox1;
        private Label label3;
        private TextBox textBoxMyUid;
        private Label label2;
        private TextBox textBoxServerPort;
        private TextBox textBoxServerIp;
        private Label label1;
        private TabPage tabPageDevices;
        private TabPage tabPageCtrlStatus;
        private TabPage tabPageProg;
        private TabPage tabPageEvents;
        private TabPage tabPageFota;
        private TabPage tabPageCmd;
        private Label label5;
        private Label label4;
        private Button buttonCmdSend;
        private TextBox textBoxCmdResp;
        private TextBox textBoxCmd;
        private GroupBox groupBox3;
        private Button ledPgm8;
        private Button ledPgm7;
        private Button ledPgm6;
        private Button ledPgm5;
        private Button ledPgm4;
        private Button ledPgm3;
        private Button ledPgm2;
        private Button ledPgm1;
        private GroupBox groupBox2;
        private Button ledZ32;
        private Button ledZ31;
        private Button ledZ30;
        private Button ledZ29;
        private Button ledZ28;
        private Button ledZ27;
        private Button ledZ26;
        private Button ledZ25;
        private Button ledZ24;
        private Button ledZ23;
        private Button ledZ22;
        private Button ledZ21;
        private Button ledZ20;
        private Button ledZ19;
        private Button ledZ18;
        private Button ledZ17;
        private Button ledZ16;
        private Button ledZ15;
        private Button ledZ14;
        private Button ledZ13;
        private Button ledZ12;
        private Button ledZ11;
        private Button ledZ10;
        private Button ledZ9;
        private Button ledZ8;
        private Button ledZ7;
        private Button ledZ6;
        private Button ledZ5;
        private Button ledZ4;
        private Button ledZ3;
        private Button ledZ2;
        private Button ledZ1;
        private Button buttonArmStatus;
        private Button buttonUpdStatus;
        private Button buttonPGMSend;
        private Button buttonZSend;
        private Button buttonNight;
        private Button buttonPres;
        private Button buttonArmDarm;
        private TextBox textBoxUserKey;
        private GroupBox groupBox5;
        private Label label13;
        private TextBox textBoxEqFwVer;
        private TextBox textBoxEqCriptoKey;
        private TextBox textBoxEqTelSm;
        private Label label12;
        private Label label11;
        private Label label7;
        private TextBox textBoxEqUid;
        private GroupBox groupBox4;
        private Label label10;
        private TextBox textBoxEqName;
        private Label label9;
        private TextBox textBoxEqTel2;
        private TextBox textBoxEqTel1;
        private Label label8;
        private TextBox textBoxEqLoc;
        private Label label6;
        private TextBox textBoxEqAddr;
        private GroupBox groupBox6;
        private Button buttonEqSeekNext;
        private Button buttonEqSeekPrev;
        private Button buttonEqSeek;
        private Label label15;
        private ComboBox comboBoxEqSeek;
        private Label label14;
        private TextBox textBoxEqSeek;
        private Button buttonEqNext;
        private Button buttonEqPrev;
        private Button buttonEqAbm3;
        private Button buttonEqAbm2;
        private Button buttonEqAbm1;
        private Button buttonEqConnect;
        private CheckBox checkBoxEqCon;
        private Label label16;
        private TextBox textBoxEqFile;
        private Label label17;
        private TextBox textBoxEqNumber;
        private Label label18;
        private TextBox textBoxFailures;
        private Button buttonProgUpload;
        private ProgressBar progressBarProg;
        private Button buttonProgLoad;
        private GroupBox groupBox7;
        private TextBox textBoxProgInfoNbytes;
        private Label label20;
        private Label label19;
        private TextBox textBoxProgInfoNSec;
        private Label label21;
        private TextBox textBoxProgInfoRange;
        private Button buttonProgUploadKnown;
        private GroupBox groupBox8;
        private TextBox textBoxProgSecNum;
        private Label labelProgSecType;
        private TextBox textBoxProgSecVal;
        private Button buttonProgSecUpload;
        private Button buttonProgSecDownload;
        private Button buttonProgSecStore;
        private Button buttonProgSave;
        private Button buttonProgDownload;
        private Button buttonProgSecPrev;
        private Button buttonProgSecNext;
        private GroupBox Archivos;
        private Label label22;
        private TextBox textBoxProgFolder;
        private GroupBox groupBox9;
        private Label label23;
        private Button buttonProgSaveTemplate;
        private Button buttonProgLoadTemplate;
        private GroupBox groupBox10;
        private ToolTip toolTipProgUpldTot;
        private GroupBox groupBox11;
        private Button buttonUpdFotaInfo;
        private TextBox textBoxFotaInfoI;
        private TextBox textBoxFotaInfoA;
        private Label label25;
        private Label label24;
        private GroupBox groupBox12;
        private ProgressBar progressBarFota;
        private Button buttonFotaResume;
        private Button buttonFotaStart;
        private Label labelFotaSeconds;
        private Label labelFotaProgress;
        private Button buttonFotaCancel;
        private Button buttonFotaReset;
        private GroupBox groupBox13;
        private TextBox textBoxDateTime;
        private Button buttonSetDateTime;
        private Button LedServerConn;
        private Button ledEqConn;
        private Panel panel1;
        private Button buttonReadEvents;
        private Label label26;
        private TextBox textBoxNEvents;
        private TextBox textBoxEventListing;
        private TabPage tabPageBat;
        private Label label30;
        private Label label29;
        private Label label28;
        private Label label27;
        private TextBox textBoxBatVTest;
        private TextBox textBoxBatIChrg;
        private TextBox textBoxBatVChrg;
        private TextBox textBoxBatVin;
        private Button buttonUpdBat;
        private Label labelBatStatus;
        private TabPage tabPageCtRem;
        private Button buttonCtrlsUpld;
        private Label label32;
        private Label label31;
        private TextBox textBoxCtrlTo;
        private TextBox textBoxCtrlFrom;
        private ProgressBar progressBarCtrls;
        private Button buttonCtrlsLoad;
        private Button buttonCtrlsDwnLoad;
        private GroupBox groupBox15;
        private Button buttonCtrlDec;
        private Button buttonCtrlInc;
        private Button buttonCtrlsDelete;
        private Button buttonCtrlsTeach;
        private Label label33;
        private TextBox textBoxCtrlTeach;
        private GroupBox groupBox14;
        private Button buttonCtrlsLoadTemplate;
        private Button buttonCtrlsSaveTemplate;
        private CheckBox checkBoxNextAuto;

        /// <summary>
        /// InitializeComponent must run first, because ctrlsFromSetup and the combo-box selection
        /// below write to controls it creates.
        /// </summary>
        public Form1()
        {
            InitializeComponent();
            setup = new SyriRaSetup();
            server = new RelayServer();
            eqList = new ListaEquiposCR800();
            equip = new EquipoCR800();
            sections = new ProgSections();
            remCtrls = new remoteControls();
            fwu = new FwUpdate();
            // A failed read only shows a message. Construction then continues with whatever values
            // the setup object holds.
            if (!setup.read())
            {
                MessageBox.Show("No se puede leer el setup", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }
            ctrlsFromSetup();
            // Selecting index 0 needs the combo box to already contain at least one item from
            // InitializeComponent.
            comboBoxEqSeek.SelectedIndex = 0;
            readEqListFromExcel(setup.eqFile);
        }

        /// <summary>
        /// Copies the stored setup values into the Setup tab text boxes. This includes the
        /// programming folder, which setupFromCtrls does not copy back.
        /// </summary>
        private void ctrlsFromSetup()
        {
            textBoxServerIp.Text = setup.serverIpUrl;
            textBoxServerPort.Text = setup.serverPort.ToString();
            textBoxMyUid.Text = setup.uid;
            textBoxEqFile.Text = setup.eqFile;
            textBoxProgFolder.Text = setup.progFolder;
        }

        /// <summary>
        /// Copies the Setup tab fields back into setup before a connection attempt.
        /// </summary>
        private void setupFromCtrls()
        {
            setup.serverIpUrl = textBoxServerIp.Text;
            try
            {
                setup.serverPort = Int32.Parse(textBoxServerPort.Text);
            }
            catch
            {
                // If the port text is empty or not an integer, port 10000 is used instead.
                setup.serverPort = 10000;
            }
            setup.uid = textBoxMyUid.Text;
            setup.eqFile = textBoxEqFile.Text;
        }

        /// <summary>
        /// Registers this client with the relay server using the configured uid. The connection
        /// label shows the id the server assigned, and is blanked on a timeout or when the id is 0
        /// or less.
        /// </summary>
        private void buttonConnect_Click(object sender, EventArgs e)
        {
            setupFromCtrls();
            server.serverIp = setup.serverIpUrl;
            server.serverPort = setup.serverPort;
            Cursor.Current = Cursors.WaitCursor;
            // Old data is flushed before sending, so the 5-second wait only matches a reply to
            // this registration.
            server.flushReceiveIP();
            server.sendId(setup.uid);
            if(server.receiveIp(5000))
            {
                if (server.localId > 0)
                    labelCon.Text = "Conectado ID=" + server.localId;
                else
                    labelCon.Text = "";
            }
            else
                labelCon.Text = "";
            updLedsConn();
            Cursor.Current = Cursors.Default;
        }

        /// <summary>
        /// Sends the raw text typed by the user. The reply is shown unparsed, or the box is cleared
        /// when execCmd gives up.
        /// </summary>
        private void buttonCmdSend_Click(object sender, EventArgs e)
        {
            if (execCmd(textBoxCmd.Text, 5000))
                textBoxCmdResp.Text = server.receiveData();
            else
                textBoxCmdResp.Text = "";
        }
        /// <summary>
        /// Builds the bypass command from the bypass mask as two-digit, 1-based zone numbers
        /// separated by commas. For example, a mask of 0b101 gives "BYP:01,03", and an empty mask
        /// gives just "BYP:". The loop runs i from 1 to 32, so mask bits 0 to 31 are sent.
        /// </summary>
        string makeCmdByp()
        {
            int i;
            uint m=0x00000001;
            string res = "BYP:";
            bool started = false;

            for (i = 1; i <= 32; i++,m<<=1)
            {
                if((bypass & m) != 0)
                {
                    if (started)
                        res += ",";
                    res += i.ToString("D02");
                    started = true;
                }
            }
            return res;
        }
        /// <summary>
        /// Checks that resp starts with cmd, then handles the reply by type. STSF fills failures,
        /// STSM fills the memory mask, and any other status command sets armStatus and hasMemory.
        /// It returns false only on a prefix mismatch or a bad STSM list.
        /// </summary>
        bool chkStsResp(string resp, string cmd)
        {
            if (resp.Length < cmd.Length || resp.Substring(0, cmd.Length) != cmd)
                return false;

            // For both STSF and STSM, the payload is taken from the fifth character on, which
            // skips the command name and its separator.
            if (cmd == "STSF")
            {
                if (resp.Length > 5)
                    failures = resp.Substring(5);
                else
                    failures = "";
                return true;
            }
            if (cmd == "STSM")
            {
                if (resp.Length <= 5)
                {
                    memory = 0;
                    return true;
                }
                else
                {
                    // For example, "STSM:2,5" sets memory to 0x12. An STSM reply with no payload
                    // clears memory.
                    long rest = getBitList(resp.Substring(5));
                    if (rest < 0)
                        return false;
                    memory = (uint)rest;
                    return true;
                }
            }
            // "NOT-READY" must be tested before "READY", because Contains("READY") also matches
            // "NOT-READY". The ARM branch appends qualifiers in a fixed order. For example, a
            // reply containing ARM, AWAY, NDLY and NIGHT gives "ARM-AWAY-NDLY-NIGHT", and NDLY is
            // only looked at after AWAY.
            if (resp.Contains("NOT-READY"))
                armStatus = "NOT-READY";
            else if (resp.Contains("READY"))
                armStatus = "READY";
            else if (resp.Contains("ARM"))
            {
                armStatus = "ARM";
                if (resp.Contains("STAY"))
                    armStatus += "-STAY";
                else if (resp.Contains("AWAY"))
                {
                    armStatus += "-AWAY";
                    if (resp.Contains("NDLY"))
                        armStatus += "-NDLY";
                }
                if (resp.Contains("NIGHT"))
                    armStatus += "-NIGHT";
            }
            else
                armStatus = "";
            // When no MEMO flag is present, the memory mask is also cleared, so stale memory LEDs
            // do not survive a fresh status.
            if (resp.Contains("MEMO"))
                hasMemory = true;
            else
            {
                hasMemory = false;
                memory = 0;
            }
            return true;
        }

        /// <summary>
        /// Turns a comma-separated list of 1-based numbers into a mask. For example, "1,3,32"
        /// becomes 0x80000005. It returns long so that -1 can signal a parse failure without
        /// clashing with a mask whose bit 31 is set. An empty string gives 0.
        /// </summary>
        long getBitList(string s)
        {
            int i, j;
            string ss;
            long bl;
            long res = 0;

            i = 0;
            while (i <= s.Length - 1)
            {
                // Finds the next comma relative to i and converts it to an absolute index, using
                // the string end when there is no comma left.
                j = s.Substring(i).IndexOf(',');
                if (j < 0)
                    j = s.Length;
                else
                    j += i;
                try
                {
                    ss = s.Substring(i, j - i);
                    // An empty piece, as in "1,,3", or a non-numeric piece makes Parse throw.
                    // Either makes the whole list fail.
                    bl = (uint)(1 << (Int32.Parse(ss) - 1));
                    res |= bl;
                    i = j + 1;
                }
                catch
                {
                    return -1;
                }
            }
            // A trailing comma is accepted, because i then lands exactly on s.Length and the loop
            // ends.
            return res;
        }
        /// <summary>
        /// Parses an "STSZ:" zone list into the zones mask using getBitList. A bad list leaves
        /// zones unchanged.
        /// </summary>
        bool chkStsZCmdResp(string resp)
        {
            long rest;
            if (resp.Length < 5)
                return false;
            if (resp.Substring(0, 5) != "STSZ:")
                return false;
            rest = getBitList(resp.Substring(5));
            if (rest < 0)
                return false;
            zones = (uint)rest;
            return true;
        }
        /// <summary>
        /// Reads the echo of a bypass command. This format uses fixed two-digit fields, unlike the
        /// free-length lists of STSZ and PGM.
        /// </summary>
        bool chkBypassCmdResp(string resp)
        {
            int i;
            uint n,nn;

            if (resp.Length < 4)
                return false;
            if (resp.Substring(0,4) != "BYP:")
                return false;
            nn = 0;
            // The fields start every 3 characters from index 4. For example, "BYP:01,03" reads
            // "01" at 4 and "03" at 7, giving 0b101. "BYP:" alone skips the loop and clears
            // bypass.
            for (i = 4; i <= resp.Length - 2; i+=3)
            {
                string s = resp.Substring(i, 2);
                try
                {
                    n = (uint)(1 << ((Int32.Parse(s) - 1)));
                    nn |= n;
                }
                catch
                {
                    return false;
                }
            }
            bypass = nn;
            return true;
        }
        /// <summary>
        /// Updates the bit for a single output from a reply such as "PGM3:1", which sets bit 2, or
        /// "PGM3:0", which clears it. The other outputs' bits are left untouched.
        /// </summary>
        bool chkPgmNResp(string resp, int pgm)
        {
            uint m;
            if (resp.Length < 6)
                return false;
            if (resp.Substring(0, 3) != "PGM")
                return false;
            // Only one character is compared, so this matches outputs 1 to 9 written as one digit.
            if(resp.Substring(3,1) != pgm.ToString())
                return false;
            if (resp[4] != ':')
                return false;
            // Because subtraction binds tighter than the shift, this is 1 << (pgm - 1).
            m = (uint)(1 << pgm - 1);
            if (resp[5] == '1')
                pgms|=m;
            else if(resp[5] == '0')
                pgms &=~m;
            else 
                return false;
            return true;
        }
        /// <summary>
        /// Parses a "PGM:" list of active outputs, such as "PGM:1,4", into pgms = 0b1001. It
        /// replaces the whole mask, so "PGM:" with nothing after it turns every LED off.
        /// </summary>
        bool chkPgmCmdResp(string resp)
        {
            int i,j;
            string s;
            uint n,nn;
            if (resp.Length < 4)
                return false;
            if (resp.Substring(0, 4) != "PGM:")
                return false;
            nn = 0;
            i = 4;
            // This uses the same comma scan as getBitList, with the index kept absolute across
            // pieces.
            while (i <= resp.Length - 1)
            {
                j = resp.Substring(i).IndexOf(',');
                if (j < 0)
                    j=resp.Length;
                else
                    j+=i;
                try
                {
                    s = resp.Substring(i, j - i);
                    n = (uint)(1 << ((Int32.Parse(s) - 1)));
                    nn |= n;
                    i = j+1;
                }
                catch
                {
                    return false;
                }
            }
            pgms = nn;
            return true;
        }
        /// <summary>
        /// Reads a clock reply laid out as "RTC:" followed by HHMMSS at indices 4 to 9 and DDMMYY
        /// at indices 11 to 16. Index 10 is not read. It returns true even when the digits fail to
        /// parse, and in that case rtcStr is set to "Invalida".
        /// </summary>
        bool chkRtcCmdResp(string resp)
        {
            int year, month, hour, day, minute, second;
            if (resp.Length < 17)
                return false;
            if (resp.Substring(0, 4) != "RTC:")
                return false;
            try
            {
                day = Int32.Parse(resp.Substring(11, 2));
                month = Int32.Parse(resp.Substring(13, 2));
                // A two-digit year is taken as 2000 plus the value, so "24" becomes 2024.
                year = 2000 + Int32.Parse(resp.Substring(15, 2));
                hour = Int32.Parse(resp.Substring(4, 2));
                minute = Int32.Parse(resp.Substring(6, 2));
                second = Int32.Parse(resp.Substring(8, 2));
                rtcStr = day.ToString("D2") + "/" + month.ToString("D2") + "/" + year.ToString("D4");
                rtcStr += " " + hour.ToString("D2") + ":" + minute.ToString("D2") + ":" + second.ToString("D2");
            }
            catch
            {
                rtcStr = "Invalida";
            }
            return true;
        }
        /// <summary>
        /// Both ids must be at least 1. localId comes from the relay-server registration, and
        /// remoteId shows whether the equipment is linked. Each missing one shows its own error
        /// message.
        /// </summary>
        bool checkConn()
        {
            if (server.localId < 1)
            {
                MessageBox.Show("No conectado al servidor", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return false;
            }
            if (server.remoteId < 1)
            {
                MessageBox.Show("Equipo no conectado", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                return false;
            }
            return true;
        }
        void showCommError()
        {
            MessageBox.Show("Comando invalido", "Error", MessageBoxButtons.OK, MessageBoxIcon.Hand);
        }
        /// <summary>
        /// Returns true only when the user picks Retry. execCmd uses this to decide whether to run
        /// another round of three attempts.
        /// </summary>
        bool showCommTimeout()
        {
            DialogResult result;
            result = MessageBox.Show("El equipo no responde", "Error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Hand);
            if (result == DialogResult.Retry)
                return true;
            return false;
        }
        /// <summary>
        /// Sends cmd and waits up to timeout ms for a reply. It makes three attempts per round, and
        /// after each failed round asks the user whether to retry. It returns true with the reply
        /// left for server.receiveData(). It returns false when the connection check fails or the
        /// user cancels.
        /// </summary>
        bool execCmd(string cmd, int timeout)
        {
            int i;
            if (!checkConn())
                return false;
            do {
                Cursor.Current = Cursors.WaitCursor;
                // Every attempt flushes first and resends the same command, so a reply counts only
                // if it arrives after the latest send.
                for (i = 0; i < 3; i++)
                {
                    server.flushReceiveIP();
                    server.sendData(cmd);
                    if (server.receiveIp(timeout))
                    {
                        Debug.Print("Response received:" + i);
                        // When success came after a resend, replies to earlier sends may still be
                        // in transit. The loop keeps reading with 1-second waits until nothing
                        // more arrives, then flushes.
                        if (i > 0)
                        {
                            while (server.receiveIp(1000)) ;
                        }
                        server.flushReceiveIP();
                        Cursor.Current = Cursors.Default;
                        return true;
                    }
                }
                Cursor.Current = Cursors.Default;
            } while (showCommTimeout());
            return false;
        }
        /// <summary>
        /// Sends the local bypass mask, then takes the panel's echo as the new bypass set so the
        /// LEDs show what the panel accepted. It then asks for STSA, because bypassing can change
        /// the arming state. It stops at the first failed step.
        /// </summary>
        private void buttonZSend_Click(object sender, EventArgs e)
        {
            string cmd;
            cmd = makeCmdByp();
            if (!execCmd(cmd, 5000))
                return;
            if (!chkBypassCmdResp(server.receiveData()))
            {
                showCommError();
                return;
            }
            // This repaint happens only after chkBypassCmdResp has replaced bypass with the echoed
            // mask.
            updateAllZones();
            if (!execCmd("STSA", 5000))
                return;
            if (!chkStsResp(server.receiveData(), "STSA"))
            {
                showCommError();
                return;
            }
            updateArmStatus();
        }
        /// <summary>
        /// Flips an output's bit in the local mask only. Nothing is sent to the panel here.
        /// </summary>
        void togglePgm(int pgm)
        {
            uint m = (uint)(1 << (pgm - 1));
            pgms ^= m;
        }
        /// <summary>
        /// Flips a zone's bypass bit and repaints that zone at once. The change reaches the panel
        /// only when buttonZSend builds a BYP command from the mask.
        /// </summary>
        void toggleBypass(int zone)
        {
            uint m = (uint)(1 << (zone - 1));
            bypass ^= m;
            updateZone(zone,false);
        }
        private void ledZ1_Click(object sender, EventArgs e)
        {
            toggleBypass(1);
        }

        private void ledZ2_Click(object sender, EventArgs e)
        {
            toggleBypass(2);
        }

        private void ledZ3_Click(object sender, EventArgs e)
        {
            toggleBypass(3);
        }

        private void ledZ4_Click(object sender, EventArgs e)
        {
            toggleBypass(4);
        }

        private void ledZ5_Click(object sender, EventArgs e)
        {
            toggleBypass(5);
        }

        private void ledZ6_Click(object sender, EventArgs e)
        {
            toggleBypass(6);
        }

        private void ledZ7_Click(object sender, EventArgs e)
        {
            toggleBypass(7);
        }

        private void ledZ8_Click(object sender, EventArgs e)
        {
            toggleBypass(8);
        }
        /// <summary>
        /// Paints one PGM LED red when its bit is set and light gray when it is clear. A pgm
        /// outside 1 to 8 matches no case and changes nothing.
        /// </summary>
        private void updatePgm(int pgm)
        {
            uint m = (uint)(1 << (pgm - 1));
            Color c;

            if ((pgms & m) != 0)
                c = Color.Red;
            else
                c=Color.LightGray;
            switch (pgm)
            {
                case 1:
                    ledPgm1.BackColor = c;
                    break;
                case 2:
                    ledPgm2.BackColor = c;
                    break;
                case 3:
                    ledPgm3.BackColor = c;
                    break;
                case 4:
                    ledPgm4.BackColor = c;
                    break;
                case 5:
                    ledPgm5.BackColor = c;
                    break;
                case 6:
                    ledPgm6.BackColor = c;
                    break;
                case 7:
                    ledPgm7.BackColor = c;
                    break;
                case 8:
                    ledPgm8.BackColor = c;
                    break;
            }
        }
        /// <summary>
        /// Repaints all eight PGM LEDs from pgms.
        /// </summary>
        private void updateAllPgm()
        {
            int i;

            for (i = 1; i <= 8; i++)
                updatePgm(i);
        }
        private void updateRtc()
        {
            textBoxDateTime.Text = rtcStr;
        }
        /// <summary>
        /// Queries the outputs and repaints them. If execCmd fails, it returns quietly because the
        /// user has already seen the timeout or connection message.
        /// </summary>
        void refreshPgm()
        {
            if (!execCmd("PGM", 5000))
                return;
            if (!chkPgmCmdResp(server.receiveData()))
            {
                showCommError();
                return;
            }
            updateAllPgm();
        }

        /// <summary>
        /// Queries the panel clock and copies the formatted text into the date box. Because
        /// chkRtcCmdResp returns true even on bad digits, the comm-error path here only covers a
        /// wrong prefix or a short reply.
        /// </summary>
        void refreshDateTime()
        {
            if (!execCmd("RTC", 5000))
                return;
            if (!chkRtcCmdResp(server.receiveData()))
            {
                showCommError();
                return;
            }
            updateRtc();
        }

        /// <summary>
        /// Returns the section number from a "PRQnnn:" reply, or -1. For example, "PRQ012:..."
        /// gives 12.
        /// </summary>
        int chkPrqCmdResp(string resp)
        {
            int res;
            if (resp.Length < 6)
                return -1;
            if (resp.Substring(0, 3) != "PRQ")
                return -1;
            try
            {
                res = Int32.Parse(resp.Substring(3, 3));
            }
            catch
            {
                return -1;
            }
            // Numbers of 900 or more are returned without requiring the ':' separator. progUpload
            // stops at them.
            if (res >= 900)
                return res;
            if (resp.Length < 7)
                return -1;
            if (resp[6] != ':')
                return -1;
            return res;

        }
        /// <summary>
        /// Parses a section description after the "PRQnnn:" header in the form TYPE,size,data, and
        /// stores it in sections. For example, "PRQ012:DEC_BYTE,3,123" gives type DEC_BYTE, size 3
        /// and value "123".
        /// </summary>
        bool setProgSection(int section, string prq)
        {
            int j;

            if (prq.Length < 8)
                return false;
            // The first 7 characters are "PRQ" plus three digits plus ':'. At least one more
            // character is required.
            prq = prq.Substring(7);

            j = prq.IndexOf(',');
            // A type name shorter than 4 characters, or no comma at all, is rejected before the
            // switch.
            if (j < 4)
                return false;
            progSection.secType ty;
            int size;
            switch (prq.Substring(0, j))
            {
                case "HEX_BYTE":
                    ty = progSection.secType.HEX_BYTE;
                    break;
                case "DEC_BYTE":
                    ty = progSection.secType.DEC_BYTE;
                    break;
                case "HEX_DIGIT":
                    ty = progSection.secType.HEX_DIGIT;
                    break;
                case "BCD_DIGIT":
                    ty = progSection.secType.BCD_DIGIT;
                    break;
                case "DEC_WORD":
                    ty = progSection.secType.DEC_WORD;
                    break;
                case "BIN_OPT":
                    ty = progSection.secType.BIN_OPT;
                    break;
                case "ALPHA":
                    ty = progSection.secType.ALPHA;
                    break;
                default:
                    return false;
            }
            prq = prq.Substring(j+1);
            j = prq.IndexOf(',');
            // The size field must be a positive integer followed by another comma. The remaining
            // text is the section's value.
            if (j < 1)
                return false;
            try
            {
                size = Int32.Parse(prq.Substring(0, j));
            }
            catch
            {
                return false;
            }
            if (size < 1)
                return false;
            prq = prq.Substring(j+1);
            if(sections.validateProg(ty, size, prq))
            {
                sections.addSection(section, ty, size, prq);
            }
            else
            {
                // When the value fails validation, the user is shown it. OK stores the section
                // with an empty value, and Cancel makes the method return false without storing
                // it.
                if (!invalidSectionData(section, prq))
                    return false;
                sections.addSection(section, ty, size, "");
            }
            return true;
        }
        /// <summary>
        /// Downloads sections first to last-1 from the panel into a freshly cleared sections list,
        /// one PRQ request at a time. It updates the progress bar as it goes and stops at the first
        /// communication failure.
        /// </summary>
        bool progUpload(int first,int last)
        {
            string cmd="";
            int i;
            int j;

            // Capping last at 899 means the highest section requested is 898, since the loop runs
            // while i < last.
            if(last >= 900)
                last=899;
            progressBarProg.Value = 0;
            progressBarProg.Visible = true;
            sections.sections.Clear();
            for(i=first;i<last;i++)
            {
                cmd = "PRQ" + i.ToString("D03");
                if(!execCmd(cmd, 5000))
                    return false;
                // The loop index is replaced by the section number in the reply, so the next
                // request continues from whatever section the panel answered. A reply numbered 900
                // or more ends the loop, because last is at most 899.
                i = chkPrqCmdResp(server.receiveData());
                if(i<0)
                {
                    showCommError();
                    return false;
                }
                setProgSection(i,server.receiveData());
                // For example, with a Maximum of 100, first 0 and last 10, after section 4 the bar
                // is at 100*5/11 = 45. The clamp below covers replies numbered beyond the
                // requested range.
                j = (progressBarProg.Maximum * (i-first+1)) / (last-first+1);
                if(j>progressBarProg.Maximum)
                    j=progressBarProg.Maximum;
                progressBarProg.Value= j;
                // Lets the form repaint the progress bar and handle input during the long
                // synchronous loop.
                Application.DoEvents();
            }
            progressBarProg.Value = progressBarProg.Maximum;
            MessageBox.Show("Upload completado", "OK", MessageBoxButtons.OK, MessageBoxIcon.Information);
            progressBarProg.Visible = false;
            return true;
        }
        /// <summary>
        /// Returns the number from a "PRGnnn:" reply, or -1. Replies of 4 or 5 characters fail
        /// inside the try block when the three digits are read.
        /// </summary>
        int chkPrgCmdResp(string resp)
        {
            int res;
            if (resp.Length < 4)
                return -1;
            if (resp.Substring(0, 3) != "PRG")
                return -1;
            try
            {
                res = Int32.Parse(resp.Substring(3, 3));
            }
            catch
            {
                return -1;
            }
            if (res >= 900)
                return res;
            if (resp.Length < 7)
                return -1;
            if (resp[6] != ':')
                return -1;
            return res;
        }
        /// <summary>
        /// Returns 0 for a bare "TCH" reply. Otherwise it takes the control number from an
        /// 11-character reply such as "TCH:C,075,T", where the digits sit at indices 6 to 8. Any
        /// other length, or a number outside the allowed control range, gives -1.
        /// </summary>
        int chkTchCmdResp(string resp)
        {
            int res;
            if (resp.Length < 3)
                return -1;
            if (resp.Substring(0, 3) != "TCH")
                return -1;
            if (resp.Length == 3)
                return 0;
            if (resp.Length != 11)
                return -1;
            try
            {
                res = Int32.Parse(resp.Substring(6, 3));
            }
            catch
            {
                return -1;
            }
            // Valid control numbers are 50 to 97 and 150 to 999.
            if (res > 999 || res < 50)
                return -1;
            if (res > 97 && res < 150) //Excluding keypad/arming
                return -1;
            return res;
        }
        /// <summary>
        /// Returns the control number from an "RCCCnnn:code" reply. It uses the same range rules as
        /// chkTchCmdResp and requires ':' at index 7.
        /// </summary>
        int chkRcccCmdResp(string resp)
        {
            int res;
            if (resp.Length < 4)
                return -1;
            if (resp.Substring(0, 4) != "RCCC")
                return -1;
            try
            {
                // The number is parsed before the length check. A short reply fails here through
                // the exception and still returns -1.
                res = Int32.Parse(resp.Substring(4, 3));
            }
            catch
            {
                return -1;
            }
            if (res > 999 || res < 50)
                return -1;
            if (res > 97 && res < 150) //Excluding keypad/arming
                return -1;
            if (resp.Length < 8)
                return -1;
            if (resp[7] != ':')
                return -1;
            return res;
        }
        /// <summary>
        /// Shows a section number and its rejected data. It returns true when the user presses OK
        /// to go on, and false on Cancel.
        /// </summary>
        bool invalidSectionData(int sec, string data)
        {
            string s = "Seccion [" + sec.ToString("D03") + "] = " + data;
            if (MessageBox.Show(s, "Datos invalidos", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) == DialogResult.OK)
                return true;
            return false;
        }
        bool invalidCtrlCode(int i, string data)
        {
            string s = "Control " + i.ToString("D03") + " = " + data;
            if (MessageBox.Show(s, "Codigo invalido", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) == DialogResult.OK)
                return true;
            return false;

        }
        /// <summary>
        /// Re-reads the value of the already described section at list index i, using its section
        /// number in a PRG request. It checks the value against that section's stored type and
        /// size.
        /// </summary>
        bool progUploadKnown(int i)
        {
            string cmd = "";
            string val;

            cmd = "PRG" + sections.sections[i].number.ToString("D03");
            if (!execCmd(cmd, 3000))
                return false;
            int j = chkPrgCmdResp(server.receiveData());
            if (j < 0)
            {
                showCommError();
                return false;
            }
            // The value starts after "PRGnnn:" at index 7. An empty value is still validated
            // against the section's type and size.
            if (server.receiveData().Length > 7)
                val = server.receiveData().Substring(7);
            else
                val = "";
            if (sections.validateProg(sections.sections[i].type, sections.sections[i].size, val))
                sections.sections[i].value = val;
            else
            {
                // When validation fails and the user presses OK, the old stored value is kept and
                // the method reports success. Cancel returns false.
                if (!invalidSectionData(j, val))
                    return false;
            }
            return true;
        }
        /// <summary>
        /// Accepts exactly six characters that parse as hexadecimal, in either case. For example,
        /// "A1B2C3" passes and "A1B2C" fails on length.
        /// </summary>
        bool validateCtrlCode(string val)
        {
            long rest;

            if (val.Length != 6)
                return false;

            if(long.TryParse(val,System.Globalization.NumberStyles.HexNumber,null,out rest))
                return true;

            return false;
        }
        /// <summary>
        /// Starts teaching a remote control into slot i with "TCH:C,nnn,T". Slots outside the
        /// allowed ranges are refused without sending anything.
        /// </summary>
        bool progTeachControl(int i)
        {
            string cmd = "";
            if (i < 50 || i > 999)
                return false;
            if (i > 97 && i < 150) //Excluding keypad/arming
                return false;
            cmd = "TCH:C," + i.ToString("D03") + ",T";
            if (!execCmd(cmd, 3000))
                return false;
            int j = chkTchCmdResp(server.receiveData());
            if (j < 0)
            {
                showCommError();
                return false;
            }
            return true;
        }
        /// <summary>
        /// Polls teach mode with a bare "TCH". A bare "TCH" reply, meaning 0, returns false, and so
        /// does any communication or parse failure. A reply carrying a slot number returns true.
        /// </summary>
        bool progTeachBusy()
        {
            if (!execCmd("TCH", 3000))
                return false;
            int j = chkTchCmdResp(server.receiveData());
            if (j < 0)
            {
                showCommError();
                return false;
            }
            if (j == 0)
                return false;
            return true;
        }
        /// <summary>
        /// Sends "TCH:Q" and reports whether the panel answered with a valid TCH reply.
        /// </summary>
        bool teachAbort()
        {
            if (!execCmd("TCH:Q", 3000))
                return false;
            int j = chkTchCmdResp(server.receiveData());
            if (j < 0)
            {
                showCommError();
                return false;
            }
           return true;
        }
        /// <summary>
        /// Erases the control in slot i with "TCH:C,nnn,E". It uses the same slot range checks and
        /// reply check as progTeachControl.
        /// </summary>
        bool ctrlErase(int i)
        {
            string cmd = "";
            if (i < 50 || i > 999)
                return false;
            if (i > 97 && i < 150) //Excluding keypad/arming
                return false;
            cmd = "TCH:C," + i.ToString("D03") + ",E";
            if (!execCmd(cmd, 3000))
                return false;
            int j = chkTchCmdResp(server.receiveData());
            if (j < 0)
            {
                showCommError();
                return false;
            }
            return true;
        }
        /// <summary>
        /// Reads slot i's stored code with "RCCCnnn". It returns true when the code is "FFFFFF" or
        /// missing, and also when the slot is out of range, the command fails or the reply is bad.
        /// So any error reports the slot as erased.
        /// </summary>
        bool ctrlIsErased(int i)
        {
            string cmd = "";
            if (i < 50 || i > 999)
                return true;
            if (i > 97 && i < 150) //Excluding keypad/arming
                return true;
            cmd = "RCCC" + i.ToString("D03");
            if (!execCmd(cmd, 3000))
                return true;
            int j = chkRcccCmdResp(server.receiveData());
            if (j < 0)
            {
                showCommError();
                return true;
            }
            // The code follows "RCCCnnn:", so it starts at index 8. A reply with nothing after the
            // colon counts as erased.
            if (server.receiveData().Length > 8)
            {
                string code = server.receiveData().Substring(8);
                if (code == "FFFFFF")
                    return true;
                return false;
            }
            return true;
        }
    }
}
