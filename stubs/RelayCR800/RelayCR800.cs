// Stand-in for the relay server and for the CR800 devices behind it, neither of which is here.
// It listens for UDP datagrams "(SSSS,DDDD)CC<payload>" on 127.0.0.1 and the port given, relays
// as Form1's RelayServer expects (ID -> IDOK with a new id or IDFULL, IDQ -> IDQOK with the id of
// the device whose uid matches or IDQNE, DATA passed to the device) and holds simulated CR800
// devices that answer every command Form1 sends from a state of their own, encrypting with CGM1
// when the device has a key.
//
// Start: mono RelayCR800.exe <port> <uid>[:<hex key>] [<uid>[:<hex key>] ...]
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using PrisaVik;

public class RelayCR800
{
    public const int MaxIds = 32;
    readonly UdpClient sock;
    readonly Dictionary<int, IPEndPoint> clients = new Dictionary<int, IPEndPoint>();
    public readonly Dictionary<int, DispositivoCR800> devices = new Dictionary<int, DispositivoCR800>();
    int nextId = 1;
    volatile bool stopped;

    public RelayCR800(int port)
    {
        sock = new UdpClient(new IPEndPoint(IPAddress.Loopback, port));
    }

    public DispositivoCR800 AddDevice(string uid, ushort key)
    {
        var d = new DispositivoCR800(uid, key);
        devices[nextId++] = d;
        return d;
    }

    public void Start()
    {
        new Thread(() =>
        {
            var from = new IPEndPoint(IPAddress.Any, 0);
            while (!stopped)
            {
                string msg;
                try { msg = Encoding.ASCII.GetString(sock.Receive(ref from)); }
                catch { continue; }
                string reply = Handle(msg, from);
                if (reply != null) Send(reply, from);
            }
        }) { IsBackground = true }.Start();
    }

    public void Stop()
    {
        stopped = true;
        sock.Close();
    }

    void Send(string msg, IPEndPoint to)
    {
        byte[] b = Encoding.ASCII.GetBytes(msg);
        try { sock.Send(b, b.Length, to); } catch (SocketException) { }
    }

    static string Message(int src, int dest, int code, string payload) =>
        "(" + src.ToString("X4") + "," + dest.ToString("X4") + ")" + code.ToString("X2") + (payload == null ? "" : "<" + payload + ">");

    string Handle(string msg, IPEndPoint from)
    {
        msg = msg.TrimEnd(' ');
        if (msg.Length < 13 || msg[0] != '(' || msg[5] != ',' || msg[10] != ')') return null;
        int src, dest, code;
        try
        {
            src = Convert.ToInt32(msg.Substring(1, 4), 16);
            dest = Convert.ToInt32(msg.Substring(6, 4), 16);
            code = Convert.ToInt32(msg.Substring(11, 2), 16);
        }
        catch (FormatException) { return null; }
        string payload = msg.Length >= 15 && msg[13] == '<' && msg.EndsWith(">") ? msg.Substring(14, msg.Length - 15) : "";
        switch (code)
        {
            case 0x01: // ID
                if (nextId > MaxIds) return Message(0, src, 0x82, null);
                int id = nextId++;
                clients[id] = from;
                return Message(0, id, 0x81, payload + "/" + from.Address);
            case 0x02: // IDQ
                foreach (var d in devices)
                    if (d.Value.Uid == payload) return Message(0, src, 0x83, d.Key.ToString("X4"));
                return Message(0, src, 0x84, null);
            case 0x03: // DATA
                if (devices.TryGetValue(dest, out var device))
                {
                    string answer = device.Receive(payload);
                    return answer == null ? null : Message(dest, src, 0x03, answer);
                }
                if (clients.TryGetValue(dest, out var other)) Send(Message(src, dest, 0x03, payload), other);
                return null;
        }
        return null;
    }

    public static void Main(string[] args)
    {
        var relay = new RelayCR800(int.Parse(args[0]));
        foreach (string a in args.Skip(1))
        {
            string[] p = a.Split(':');
            relay.AddDevice(p[0], p.Length > 1 ? Convert.ToUInt16(p[1], 16) : (ushort)0);
        }
        relay.Start();
        Console.WriteLine("Relay CR800 en 127.0.0.1:" + args[0] + " con " + string.Join(", ", relay.devices.Values.Select(d => d.Uid)) + ". Enter lo detiene.");
        if (Console.ReadLine() == null) Thread.Sleep(Timeout.Infinite);
        relay.Stop();
    }
}
