/*
 * Drives a block-by-block firmware upload over a text protocol. startCmd reads the stream length,
 * computes the block count, sets fwuOn and returns a "FWUB:" header. procFwuStatus checks each
 * "FWU:" reply against the local block size and count, then stores the block index the reply
 * names. nextBlockCmd turns that block into a "FWUD:" line in Base64. resumeCmd re-sends "FWU"
 * while an upload is on, and timeoutTimer is set to 50 on each start, resume or valid reply.
 */
using System;
using System.Linq;
using System.Windows.Forms;

namespace PrisaVik
{

    class FwUpdate
    {
        public enum fwuStatus
        {
            ERROR, CHEK_FAIL, FINISHED_OK, SEND_NEXT, SEND_FAIL
        }
        public System.IO.Stream fwuStream = null;
        public long fwuLen;
        public long fwuTotalBlk;
        public int fwuBlkSize = 128;
        public int fwuBlockCount;
        public bool fwuOn = false;
        public int fwdTryCounter;
        public int timeoutTimer;

        public string nextBlockCmd()
        {
            string outputLine;
            string data64;
            byte[] buffer = new byte[fwuBlkSize];
            int read;

            // The last block takes only the remainder: with 300 bytes and 128-byte blocks there
            // are 3 blocks, and block 2 reads 300 % 128 = 44 bytes. An exact multiple gives a
            // remainder of 0, so a full block is read instead.
            if (fwuBlockCount >= fwuTotalBlk - 1)
            {
                read = (int)(fwuLen % fwuBlkSize);
                if (read == 0) read = fwuBlkSize;
            }
            else
            {
                read = fwuBlkSize;
            }

            // Seeking by block index lets any block the reply asks for be read again, not just the
            // next one in order.
            fwuStream.Seek(fwuBlockCount * fwuBlkSize, System.IO.SeekOrigin.Begin);
            fwuStream.Read(buffer, 0, read);

            data64 = Convert.ToBase64String(buffer, 0, read);
            outputLine = "FWUD:" + fwuBlockCount.ToString("D5") + ',' + data64;
            return outputLine;
        }


        private string getfield(string s, int start, int i)
        {
            // Splits the text after start at commas and trims each field, returning an empty
            // string for an out-of-range index.
            string[] sa = s.Substring(start).Split(',').Select(str => str.Trim()).ToArray();
            if (i < 0 || i >= sa.Length)
                return "";
            return sa[i];
        }

        public fwuStatus procFwuStatus(string data)
        {
            if (!fwuOn) return fwuStatus.ERROR;

            if (data.Length < 4 || data.Substring(0, 4) != "FWU:")
            {
                return fwuStatus.SEND_FAIL;
            }

            timeoutTimer = 50;

            int blockSize, fBlkNum;
            blockSize = int.Parse(getfield(data, 4, 0));
            fBlkNum = int.Parse(getfield(data, 4, 1));

            if (fBlkNum != fwuTotalBlk)
            {
                return fwuStatus.SEND_FAIL;
            }
            if (blockSize != fwuBlkSize)
            {
                return fwuStatus.SEND_FAIL;
            }

            // The block index from the reply decides which block nextBlockCmd builds next.
            fwuBlockCount = int.Parse(getfield(data, 4, 2));
            int nextLen = int.Parse(getfield(data, 4, 3));
            int checkSum = int.Parse(getfield(data, 4, 4));

            // A next length of zero ends the upload, and a positive checksum field marks success.
            if (nextLen == 0)
            {
                fwuOn = false;
                if (checkSum > 0)
                    return fwuStatus.FINISHED_OK;
                else
                    return fwuStatus.CHEK_FAIL;
            }
            else
            {
                fwdTryCounter = 5;
                return fwuStatus.SEND_NEXT;
            }
        }

        public string startCmd()
        {
            if (fwuOn) return "";
            timeoutTimer = 50;
            fwuBlockCount = 0;
            try
            {
                fwuLen = fwuStream.Length;
                // Ceiling division, so 300 bytes in 128-byte blocks gives (300 + 127) / 128 = 3.
                fwuTotalBlk = (fwuLen + fwuBlkSize - 1) / fwuBlkSize;
                string outputLine = "FWUB:" + fwuBlkSize.ToString("D4") + ',' + fwuLen.ToString("D6");
                fwuOn = true;
                return outputLine;
            }
            catch
            {
                return "";
            }
        }

        public string resumeCmd()
        {
            if (!fwuOn) return "";
            timeoutTimer = 50;
            return "FWU";
        }
    }
}
