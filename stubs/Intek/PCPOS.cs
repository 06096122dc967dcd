// Stand-in for the card terminal library Intek.PcPosLibrary (class PCPOS, a bank card POS terminal driven
// from the PC), which the invoice forms (frmInVoiceFF, frmInVoiceFF2) create and listen to through GetResponse.
// No terminal is attached here: asked for a payment, the stand-in answers through GetResponse that nothing
// was paid. Only a test's own call (setting PCPOS.TestAnswerPaid) makes it answer that the amount was paid.
using System;
using System.Text;

namespace Intek.PcPosLibrary
{
    // The terminal's answer: a JSON object of string values, read by the invoice forms' ParseJson
    // (keys ReturnCode, ReasonCode, SerialTransaction; ReturnCode "100" means the payment went through).
    public delegate void GetResponseEventHandler(string response);

    public class PCPOS
    {
        // The ReturnCode of a payment that went through.
        public const string Paid = "100";
        // The ReturnCode of a payment that did not go through (no card was paid with).
        public const string NotPaid = "-1";

        private static long lastSerial = DateTime.Now.Ticks / TimeSpan.TicksPerSecond;

        // Test hook: only a test sets this; while it is True the terminal answers that each asked amount was paid.
        public static bool TestAnswerPaid;

        public event GetResponseEventHandler GetResponse;

        public PCPOS()
        {
        }

        // Asks the terminal to take the amount from a card; the answer comes through GetResponse before this returns.
        // (Not called by the program yet: for the missing btnPayment_Click of the invoice forms.)
        public void RequestPayment(long amount)
        {
            string answer;
            if (TestAnswerPaid && amount > 0)
            {
                long serial = System.Threading.Interlocked.Increment(ref lastSerial);
                answer = Json("ReturnCode", Paid, "ReasonCode", "0", "SerialTransaction", serial.ToString(),
                              "Amount", amount.ToString());
            }
            else
            {
                answer = Json("ReturnCode", NotPaid, "ReasonCode", "NotPaid", "SerialTransaction", "",
                              "Amount", amount.ToString());
            }
            GetResponseEventHandler handler = GetResponse;
            if (handler != null) handler(answer);
        }

        private static string Json(params string[] pairs)
        {
            StringBuilder sb = new StringBuilder("{");
            for (int i = 0; i < pairs.Length; i += 2)
            {
                if (i > 0) sb.Append(',');
                sb.Append('"').Append(pairs[i]).Append("\":\"").Append(pairs[i + 1].Replace("\\", "\\\\").Replace("\"", "\\\"")).Append('"');
            }
            return sb.Append('}').ToString();
        }
    }
}
