// Stand-in for mCore (the GSM modem SMS component, COM: interface mCore.SMS and its class mCore.SMSClass),
// which frmSMS uses to send text messages through a modem on a serial port.
// No modem is attached here: Connect opens a stand-in link on the named port, SendSMS keeps each message
// in SMSClass.Sent (where a test can read it) and Disconnect closes the link.
using System;
using System.Collections.Generic;

namespace mCore
{
    public interface SMS
    {
        bool IsConnected { get; }
        string Port { get; set; }
        int BaudRate { get; set; }
        int DataBits { get; set; }
        string Parity { get; set; }
        string StopBits { get; set; }
        string PIN { get; set; }
        bool DisableCheckPIN { get; set; }
        string SMSC { get; }
        string ErrorDescription { get; }
        int ErrorCode { get; }
        int Character { get; set; }
        bool Connect();
        void SendSMS(string toNumber, string message, bool flash);
        void Disconnect();
    }

    // One message as the modem sent it.
    public class SentSMS
    {
        public string Port;
        public string ToNumber;
        public string Message;
        public bool Flash;
        public int Character;
        public DateTime Time;
    }

    public class SMSClass : SMS
    {
        public const int ErrNotConnected = 1;
        public const int ErrNoPort = 2;
        public const int ErrNoNumber = 3;

        // Every message sent by any instance, oldest first.
        public static readonly List<SentSMS> Sent = new List<SentSMS>();

        // The service centre number the stand-in modem's SIM reports.
        public const string ServiceCentre = "+980000000000";

        private bool connected;
        private int errorCode;
        private string errorDescription = string.Empty;

        public bool IsConnected { get { return connected; } }
        public string Port { get; set; } = string.Empty;
        public int BaudRate { get; set; } = 9600;
        public int DataBits { get; set; } = 8;
        public string Parity { get; set; } = "N";
        public string StopBits { get; set; } = "1";
        public string PIN { get; set; } = string.Empty;
        public bool DisableCheckPIN { get; set; }
        public int Character { get; set; }

        public string SMSC { get { return connected ? ServiceCentre : string.Empty; } }
        public string ErrorDescription { get { return errorDescription; } }
        public int ErrorCode { get { return errorCode; } }

        public bool Connect()
        {
            if (string.IsNullOrEmpty(Port) || string.IsNullOrEmpty(Port.Trim()))
                return Fail(ErrNoPort, "No port is set.");
            connected = true;
            return Ok();
        }

        public void SendSMS(string toNumber, string message, bool flash)
        {
            if (!connected) { Fail(ErrNotConnected, "The modem is not connected."); return; }
            if (string.IsNullOrEmpty(toNumber) || toNumber.Trim().Length == 0) { Fail(ErrNoNumber, "No destination number."); return; }
            lock (Sent)
                Sent.Add(new SentSMS { Port = Port, ToNumber = toNumber, Message = message ?? string.Empty, Flash = flash, Character = Character, Time = DateTime.Now });
            Ok();
        }

        public void Disconnect()
        {
            connected = false;
            Ok();
        }

        private bool Ok()
        {
            errorCode = 0;
            errorDescription = string.Empty;
            return true;
        }

        private bool Fail(int code, string description)
        {
            errorCode = code;
            errorDescription = description;
            return false;
        }
    }
}
