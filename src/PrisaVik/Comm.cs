using System;
using System.Net;
using System.Net.Sockets;
using System.Diagnostics;       //debug

namespace PrisaVik
{
    //The types of messages are:
    //-------------------------------------------------------------
    // VOID:    (,) void message (not used)
    // ID:      (src,00)<original user id> identify originator
    // IDQ:     (src,00)<uid> request other users's ids waiting for the user
    // DATA:    (src,dest)<string [encripted]> send ascci string to any (00) or "dest" device"
    // CON:     (,) request to stablish permanent communication link (not implemented)
    // 
    // IDOK:    (00,src)<new uid> from server with up to 20 bytes public name & ip address (ex:bob/192.168.20.5)
    // IDFULL:  (00,src) server full no more ids are permitted
    // IDQOK:   (00,src)<up to 20 bytes ticket>(ex:123456) waiting for this user; valid for 5 minutes
    // IDQNE:   (00,src) no client found in the server for full or partial ID
    // CONOK:   (00,src) link stablished
    // CONRJ:   (00,src) no link possible; dest busy, server has other links open, etc...
    //
    public enum msgType
    {
        VOID = 0,     
        ID = 1,
        IDQ = 2,
        DATA=3,
        CON = 4,
        IDOK = 129,
        IDFULL = 130,
        IDQOK = 131,
        IDQNE = 132,
        CONOK = 133,
        CONRJ = 134
    }

    internal partial class RelayServer
    {
        private Socket		sock;
        private IPEndPoint	ipep;
		private IPEndPoint	sender;
        private EndPoint	remote;

        private int         rxIpLen;
        private int         msgSrc;
        private int         msgDest;
        public msgType      msgCode;
        private string      msgPayload;

        private bool        connected = false;
        private byte[]      rxData = new byte[65000];

        public string       serverIp = "";
        public int          serverPort = -1;

        public bool         encript = false;
        public UInt16       encriptKey = 0;
        private CGM1	    cripto;

        public int          localId = -1;
        public int          remoteId = -1;

        public RelayServer()
        {
            ipep    = new IPEndPoint(IPAddress.Any, 0);  //any interface
            sender  = new IPEndPoint(IPAddress.Any, 0);
			remote  = sender;
            cripto = new CGM1();
        }
        //
        // make a string with "(src,dest)code<payload>"
        private string makeIpTxMessage(int src, int dest,int code,string payload)
        {
            string cmd;

            cmd = "(" + src.ToString("X4") + "," + dest.ToString("X4") + ")";
            cmd += code.ToString("X2");
            cmd += "<" + payload + ">";
            return cmd;
        }

        //
        // decode a string command waiting for "(src,dst)xx<payload>"
        // where xx is a hex char value format
        // Coming from a BRIDETRA the payload is cripted with [encript] key
        // Coming from server it is always in clear
        private bool decodeMessage(string msg)
        {
            string bin;

            if (msg.Length < 13) return false;  //minimum (0000,0000)xx ==13
            if (msg[0] != '(' || msg[5] != ',' || msg[10] != ')') return false;
            if (!isHex(msg.Substring(1, 4) + msg.Substring(6, 4) + msg.Substring(11, 2))) return false;
            msgSrc = Convert.ToInt32(msg.Substring(1,4), 16);
            msgDest= Convert.ToInt32(msg.Substring(6,4), 16);
            msgCode= (msgType)Convert.ToInt32(msg.Substring(11, 2), 16);
            if (msg.Length < 14)    //no payload
            {
                msgPayload = "";
                return (true);
            }
            if (msg.Length < 15) return false;  //minimum 13+"<>"
            if (msg[13] != '<' || msg[msg.Length-1] != '>') return false;
            if (msgSrc != 0 && encript)
            {
                bin = msg.Substring(14, msg.Length - 15);
                msgPayload = cripto.decriptStr(bin, encriptKey);
                if(msgPayload.Length<1) return false;
            }
            else msgPayload = msg.Substring(14, msg.Length - 15);
            return true;
        }

        private bool processIdOk()
        {
            if (msgSrc != 0)
            {
                localId = -1;
                return false;
            }
            localId = msgDest;
            return true;
        }
        private bool processIdNotOk()
        {
            localId = -1;
            return true;
        }
        private bool processIdQOk()
        {
            if(msgSrc !=0 || msgPayload.Length < 4)
            {
                remoteId = -1;
                return false;
            }
            remoteId = Convert.ToInt32(msgPayload.Substring(0, 4), 16);
            return true;
        }
        private bool processIdQNe()
        {
            remoteId = -1;
            return true;
        }

        public bool newData = false;
        private bool processMessage()
        {
            newData = false;
            switch (msgCode)
            {
                case (msgType.IDOK): return processIdOk();
                case (msgType.IDFULL): return processIdNotOk();
                case (msgType.IDQOK): return processIdQOk();
                case (msgType.IDQNE): return processIdQNe();
                case (msgType.DATA):
                    newData = true;
                    Debug.Print("Payload:" + msgPayload);
                    return true;
            }
            return (false);
        }

        //
        // get a new Ip message
        //
        private bool receiveIpData()
        {
            string msg;

            msg = System.Text.Encoding.ASCII.GetString(rxData, 0, rxIpLen);
            msg = msg.TrimEnd(' ');    //erase all ending spaces
            if (decodeMessage(msg)) return (processMessage());
            return false;
        }

        //
        // flush all pending messages in queue
        //
        public void flushReceiveIP()
        {
            if (!connected) return;
            sock.ReceiveTimeout = 0;
            while (sock.Available > 0) sock.ReceiveFrom(rxData, ref remote);
        }

        //
        // get a message until timeout
        //
        public bool receiveIp(int timeout)
        {
            if (!connected) return false;
            sock.ReceiveTimeout = timeout;
            try
            {
                rxIpLen = sock.ReceiveFrom(rxData, ref remote);
                return receiveIpData();
            } catch {
                Debug.Print("Receive timeout (" + timeout + ")");
                return false;
            }
        }

        //
        // send a IP message
        //
        private void transmitIp(string s)
        {
            byte[] byteData;
            IPEndPoint targ;
            
            //first time initialize port and socket
            if (!connected)
            {
                sock = new Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp);
                sock.Bind(ipep);
                sock.Blocking = true;
                connected = true;
            }
            byteData = System.Text.Encoding.ASCII.GetBytes(s);
            targ = new IPEndPoint(IPAddress.Parse(serverIp), serverPort);
            sock.SendTo(byteData, byteData.Length, SocketFlags.None, targ);
        }

        public void sendId(string uid)
        {
            string cmd = "";
            int    src = localId;

            if(src<0) src = 0;
            cmd=makeIpTxMessage(src, 0, (int)msgType.ID, uid);
            transmitIp(cmd);
        }

        public void sendIdQ(string uid)
        {
            string cmd = "";
            int src = localId;

            if (src < 0) return;
            cmd = makeIpTxMessage(src, 0, (int)msgType.IDQ, uid);
            transmitIp(cmd);
        }

        public string receiveData()
        {
            if(newData) return msgPayload;
            return "";
        }

        public void sendData(string payload)
        {
            string cmd = "";
            int src = localId;
            int dst = remoteId;

            if (src < 1 || dst < 0) return;
            if (dst != 0 && encript)
            {
                string bin = cripto.encript(payload, encriptKey);
                cmd = makeIpTxMessage(src, dst, (int)msgType.DATA, bin);
            }
            else cmd = makeIpTxMessage(src, dst, (int)msgType.DATA, payload);
            transmitIp(cmd);
        }
    }
}
