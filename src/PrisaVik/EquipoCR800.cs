using System;

namespace PrisaVik
{
    /// <summary>
    /// One CR800 device of the device list: how it is reached through the relay (uid, key) and
    /// its descriptive data.
    /// </summary>
    class EquipoCR800
    {
        public string uid = "";
        public string name = "";
        public string address = "";
        public string loc = "";
        public string fwVersion = "";
        public string telNum1 = "";
        public string telNum2 = "";
        public string telNumSim = "";
        public UInt16 criptoKey = 0;
        public bool encripted = false;
    }
}
