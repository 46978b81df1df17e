using System;

namespace ErrorMsg
{
    // Message levels and types that the callers pass as the two numbers of DisplaySilentMsg.
    public enum MsgLevel : short { ErrorMsg = 1 }
    public enum MsgType : short { OkayOnly = 0 }
    // Indexes into the message list for DisplayMsg.
    public enum SLesson : short { LoadDatabase2 = 17 }

    public partial class ErrorMsg
    {
        public enum MsgType : short { RegularMsg = 1 }
        public enum ErrorMsgLEVEL : short { FYI = 1 }
        public enum ErrorMsgMODE : short { MsgBoxDisplay = 0 }
    }

    // One shared log writer for callers that import ErrorMsg.ErrorMessage and call its members unqualified.
    public static class ErrorMessage
    {
        private static readonly ErrorMsg Shared = new ErrorMsg();
        public static string ErrorCaller { get { return Shared.ErrorCaller; } set { Shared.ErrorCaller = value; } }
        public static string MainDir { get { return Shared.MainDir; } set { Shared.MainDir = value; } }
        public static void DisplaySilentMsg(short ThisMsgNumber, short ThisInstruct) { Shared.DisplaySilentMsg(ThisMsgNumber, ThisInstruct); }
    }
}

namespace ErrorMsg.My
{
    internal static class MyProject
    {
        private static readonly MyComputer MyComputerObject = new MyComputer();
        internal static MyComputer Computer { get { return MyComputerObject; } }
    }
}
