// Stand-in for the TINY hardware-lock ActiveX control (AxTINYLib.AxTiny, the aximp wrapper of the TINY
// dongle's ActiveX), which frmStart places on its form as N and asks for the licence lock.
// No lock is attached to this machine, and the stand-in says so: opening a network or a local lock fails
// (NetWorkINIT and Initialize read back False, TinyErrCode is not 0), and nothing can be read from or
// written to a lock. It never reports a lock and holds no key, so the program's licence check stays in force.
using System.ComponentModel;
using System.Windows.Forms;

namespace AxTINYLib
{
    public class AxTiny : Control, ISupportInitialize
    {
        // The error the lock driver gives when no lock answers; any value but 0 is a failure to the caller.
        public const int NoLockFound = 3;

        private AxHost.State ocxState;
        private string serverIP = string.Empty;
        private string userPassWord = string.Empty;
        private int tinyErrCode;

        public AxTiny()
        {
        }

        // The saved state of the ActiveX from the form's resources; kept as given (Nothing is allowed).
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState
        {
            get { return ocxState; }
            set { ocxState = value; }
        }

        void ISupportInitialize.BeginInit()
        {
        }

        void ISupportInitialize.EndInit()
        {
        }

        // Where a network lock server is looked for.
        public virtual string ServerIP
        {
            get { return serverIP; }
            set { serverIP = value ?? string.Empty; }
        }

        // The password that opens the lock's memory.
        public virtual string UserPassWord
        {
            get { return userPassWord; }
            set { userPassWord = value ?? string.Empty; }
        }

        // The result of the last lock operation: 0 when it succeeded.
        public virtual int TinyErrCode
        {
            get { return tinyErrCode; }
        }

        // Setting True looks for a lock through the network server at ServerIP; False closes it.
        // No lock answers here, so it always reads back False.
        public virtual bool NetWorkINIT
        {
            get { return false; }
            set { if (value) tinyErrCode = NoLockFound; }
        }

        // Setting True looks for a lock on this computer's ports; False closes it.
        // No lock is attached, so it always reads back False.
        public virtual bool Initialize
        {
            get { return false; }
            set { if (value) tinyErrCode = NoLockFound; }
        }

        // Setting True reads the lock's information with UserPassWord; without a lock it reads back False.
        public virtual bool ShowTinyInfo
        {
            get { return false; }
            set { if (value) tinyErrCode = NoLockFound; }
        }

        // The values below live in the lock's memory: with no lock there is nothing to read (0 or empty)
        // and a write fails with the no-lock error.
        public virtual int NTUser
        {
            get { return NoLock(0); }
            set { tinyErrCode = NoLockFound; }
        }

        public virtual string SpecialID
        {
            get { return NoLock(string.Empty); }
            set { tinyErrCode = NoLockFound; }
        }

        public virtual int Counter
        {
            get { return NoLock(0); }
            set { tinyErrCode = NoLockFound; }
        }

        public virtual int Timer
        {
            get { return NoLock(0); }
            set { tinyErrCode = NoLockFound; }
        }

        public virtual string SerialNumber
        {
            get { return NoLock(string.Empty); }
            set { tinyErrCode = NoLockFound; }
        }

        public virtual string DataPartition
        {
            get { return NoLock(string.Empty); }
            set { tinyErrCode = NoLockFound; }
        }

        private T NoLock<T>(T nothing)
        {
            tinyErrCode = NoLockFound;
            return nothing;
        }
    }
}
