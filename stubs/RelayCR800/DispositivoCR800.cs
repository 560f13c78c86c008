/*
 * Simulates one device for the program's tests: Receive runs the payload through the CGM1 instance
 * with Key when Key is not zero, and hands the command to Answer. Answer splits the command at its
 * first colon, picks a reply by the head and changes the public fields that later replies read, so
 * calls in a row share state. Answer is virtual, so a subclass can change the replies. A firmware
 * upload starts with FWUB, which sets the block size and length. FWUD takes only the next expected
 * block, and FWU reports progress.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using PrisaVik;

/// <summary>
/// One simulated CR800 device: it answers each command in the format Form1's parsers read and
/// keeps what the commands set (sections, remote controls, bypass, PGM, arming, clock, firmware).
/// </summary>
public class DispositivoCR800
{
    public readonly string Uid;
    public readonly ushort Key;
    readonly CGM1 cipher = new CGM1();

    public string FwVersion = "2.4.1";
    public string UserCode = "1234";
    public string Arm = "";              // "", "ARM-AWAY", "ARM-STAY", "ARM-NIGHT"
    public uint OpenZones = 1u << 1;     // zone 2 open
    public uint Bypass;
    public uint Memory = 1u << 4;        // zone 5 in memory
    public uint Pgms;
    public string Failures = "3";
    public TimeSpan ClockOffset;
    // Section number -> type, size in bytes and value.
    public readonly SortedDictionary<int, (string type, int size, string value)> Sections = new SortedDictionary<int, (string, int, string)>
    {
        [1] = ("HEX_BYTE", 2, "0A,1B"),
        [2] = ("DEC_BYTE", 2, "007,255"),
        [5] = ("HEX_DIGIT", 2, "0AFF"),
        [7] = ("BCD_DIGIT", 2, "1234"),
        [10] = ("DEC_WORD", 2, "00030"),
        [12] = ("BIN_OPT", 1, "1,3"),
        [20] = ("ALPHA", 8, "CASA"),
    };
    public readonly Dictionary<int, string> Controls = new Dictionary<int, string>();
    public int Teaching = -1;
    public readonly List<string> Events = new List<string>();
    int nextEvent;
    // Firmware update in progress: block size, total blocks, blocks received.
    public byte[] Firmware = new byte[0];
    int fwBlock, fwTotal, fwBlockSize;
    bool fwUpdated;

    public DispositivoCR800(string uid, ushort key)
    {
        Uid = uid;
        Key = key;
        DateTime t = DateTime.Now;
        Events.Add(Event(t.AddMinutes(-30), '1', "ALARM", 1, "2"));
        Events.Add(Event(t.AddMinutes(-20), '1', "FAIL", 1, "3"));
        Events.Add(Event(t.AddMinutes(-10), '1', "ARM", 1, "1"));
    }

    static string Event(DateTime t, char partition, string type, int p, string value) =>
        "EVT:" + t.ToString("dd/MM/yy") + " " + t.ToString("HH:mm:ss") + " " + partition + "," + type + "," + p + "," + value;

    /// <summary>
    /// The payload of a DATA message to the device; the answer, or null when there is none.
    /// </summary>
    public string Receive(string payload)
    {
        string cmd = Key != 0 ? cipher.decriptStr(payload, Key) : payload;
        if (cmd == "") return null;
        string answer = Answer(cmd);
        return Key != 0 ? cipher.encript(answer, Key) : answer;
    }

    static string List(uint mask, string format) =>
        string.Join(",", Enumerable.Range(1, 32).Where(i => (mask & (1u << (i - 1))) != 0).Select(i => i.ToString(format)));

    static uint Mask(string list)
    {
        uint m = 0;
        foreach (string s in list.Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries)) m |= 1u << (int.Parse(s) - 1);
        return m;
    }

    string State => (Arm != "" ? Arm : (OpenZones & ~Bypass) != 0 ? "NOT-READY" : "READY") + (Memory != 0 ? ",MEMO" : "");

    string Control(int slot) => Controls.TryGetValue(slot, out string c) ? c : "FFFFFF";

    public virtual string Answer(string cmd)
    {
        string[] p = cmd.Split(new[] { ':' }, 2);
        string head = p[0], arg = p.Length > 1 ? p[1] : null;
        switch (head)
        {
            case "VER": return "VER:" + FwVersion;
            case "STSA": return "STSA:" + State;
            case "STSM": return "STSM:" + List(Memory, "D");
            case "STSF": return "STSF:" + Failures;
            case "STSZ": return "STSZ:" + List(OpenZones, "D");
            case "STSB": return "STSB:S0138,C0137,T0128,I0040";
            case "BYP":
                if (arg != null) Bypass = Mask(arg);
                return "BYP:" + List(Bypass, "D2");
            case "PGM": return "PGM:" + List(Pgms, "D");
            case "ARMA":
            case "ARMS":
            case "ARMN":
            case "DAR":
                if (arg == UserCode)
                {
                    if (head == "DAR") Arm = "";
                    else if ((OpenZones & ~Bypass) == 0) Arm = head == "ARMA" ? "ARM-AWAY" : head == "ARMS" ? "ARM-STAY" : "ARM-NIGHT";
                }
                return head + ":" + State;
            case "RTC":
                if (arg != null && arg.Length == 13)
                {
                    var set = new DateTime(2000 + int.Parse(arg.Substring(11, 2)), int.Parse(arg.Substring(9, 2)), int.Parse(arg.Substring(7, 2)),
                                           int.Parse(arg.Substring(0, 2)), int.Parse(arg.Substring(2, 2)), int.Parse(arg.Substring(4, 2)));
                    ClockOffset = set - DateTime.Now;
                }
                DateTime t = DateTime.Now + ClockOffset;
                return "RTC:" + t.ToString("HHmmss") + "," + t.ToString("ddMMyy");
            case "EVT":
                if (arg != null) nextEvent = 0;
                return nextEvent < Events.Count ? Events[Events.Count - 1 - nextEvent++] : "EVT";
            case "FWUI": return FwInfo("FWUI", true);
            case "FWUA": return FwInfo("FWUA", fwUpdated);
            case "FWUB":
                fwBlockSize = int.Parse(arg.Substring(0, 4));
                int len = int.Parse(arg.Substring(5));
                fwTotal = (len + fwBlockSize - 1) / fwBlockSize;
                fwBlock = 0;
                Firmware = new byte[len];
                return FwStatus();
            case "FWUD":
                int block = int.Parse(arg.Substring(0, 5));
                if (block == fwBlock)
                {
                    byte[] data = Convert.FromBase64String(arg.Substring(6));
                    Array.Copy(data, 0, Firmware, block * fwBlockSize, data.Length);
                    fwBlock++;
                    if (fwBlock == fwTotal) fwUpdated = true;
                }
                return FwStatus();
            case "FWU": return FwStatus();
            case "FUN999": return "FUN999:OK";
            case "TCH":
                if (arg == "Q") Teaching = -1;
                else if (arg != null && arg.StartsWith("C,"))
                {
                    int slot = int.Parse(arg.Substring(2, 3));
                    if (arg.EndsWith(",E")) { Controls.Remove(slot); return "TCH:C," + slot.ToString("D3") + ",E"; }
                    Teaching = slot;
                    return "TCH:C," + slot.ToString("D3") + ",T";
                }
                else if (Teaching >= 0)
                {
                    // The control pressed while teaching is learnt at the next poll.
                    Controls[Teaching] = (0xA00000 + Teaching * 7 + Controls.Count).ToString("X6");
                    Teaching = -1;
                }
                return "TCH";
        }
        if (head.StartsWith("RCCC") && head.Length == 7)
        {
            int slot = int.Parse(head.Substring(4));
            if (arg != null)
            {
                if (arg == "FFFFFF") Controls.Remove(slot); else Controls[slot] = arg;
            }
            return head + ":" + Control(slot);
        }
        if (head.StartsWith("PRQ") && head.Length == 6)
        {
            int n = int.Parse(head.Substring(3));
            foreach (var s in Sections)
                if (s.Key >= n) return "PRQ" + s.Key.ToString("D3") + ":" + s.Value.type + "," + s.Value.size + "," + s.Value.value;
            return "PRQ999";
        }
        if (head.StartsWith("PRG") && head.Length == 6)
        {
            int n = int.Parse(head.Substring(3));
            if (!Sections.TryGetValue(n, out var s)) return "PRG999";
            if (arg != null) Sections[n] = (s.type, s.size, arg);
            return head + ":" + Sections[n].value;
        }
        if (head.StartsWith("PGM") && head.Length == 4 && arg != null)
        {
            int n = head[3] - '0';
            if (arg == "1") Pgms |= 1u << (n - 1); else Pgms &= ~(1u << (n - 1));
            return head + ":" + arg;
        }
        return "ERROR";
    }

    string FwStatus() =>
        "FWU:" + fwBlockSize + "," + fwTotal + "," + fwBlock + "," + (fwBlock < fwTotal ? fwBlockSize : 0) + "," + (fwBlock < fwTotal ? 0 : 1);

    // Version at characters 21-28 (two, three and three hex digits), validity flag at 30.
    string FwInfo(string head, bool valid) =>
        (head + ":CR800").PadRight(21) + "02004001 " + (valid ? "1" : "0");
}
