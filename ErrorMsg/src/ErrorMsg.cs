/*
 * Shows error messages to the user and records errors in a log file. Two fixed tables are filled
 * at construction: message texts and follow-up instructions. DisplayMsg picks one entry from each
 * by index and shows them in a message box. ClearErrorFile and DisplaySilentMsg write to
 * CAErrorLog.txt under MainDir, so MainDir, and ErrorCaller for the silent log, should be set
 * before either is called.
 */
using System;
using Microsoft.VisualBasic;

namespace ErrorMsg
{
    //' Displays various messages to the user and records them in the log file
    public partial class ErrorMsg
    {
        private short MyMsgNumber;
        private short MyInstruct;
        private string MyCaller;
        private string MyMainDir;
        private string[] errMsgs;
        private string[] ErrInsts;

        public ErrorMsg()
        {
            // Holds 27 message texts at indices 0 to 26, picked by the first argument of
            // DisplayMsg.
            errMsgs = new string[] { "An unexpected error has occured!", "Unable to display selected chapter!", "Unable to display selected picture!", "Unable to print user selected text or pictures!", "Unable to load user preferences!", "Unable to load locator file!", "Unable to open bookmarks!", "Unable to perform requested action!", "Unable to open selected collection!", "Unable to open selected collectible type!", "Unable to open listing format!", "Unvalid data value!", "Invalid content in this line, it will be skipped!", "Fatal error during import, import cancelled!", "Unable to save or load search files!", "Error encountered during conversion!", "Prror with files", "Error opening standard database", "Unable to send report to printer, printing canceled! ", "Unable to perform requested action (19)", "Unable to perform requested action (20)", "Unable to perform requested action (21)", "Unable to perform requested action (22)", "Unable to perform requested action (23)", "Unable to perform requested action (24)", "Unable to perform requested action (25)", "Unable to perform requested action (26)" };
            // Holds three instructions at indices 0 to 2, picked by the second argument of
            // DisplayMsg.
            ErrInsts = new string[] { "Exit and restart, if the problem persists contact Bluefield Software technical support.", "Exit and re-install using the Repair option, if the problem persists contact Bluefield Software Corporation.", "Please confirm that your printer is connected and ready to print!" };
        }

        public short MsgNumber
        {
            get { return MyMsgNumber; }
            set { MyMsgNumber = value; }
        }

        public short UserInstruct
        {
            get { return MyInstruct; }
            set { MyInstruct = value; }
        }

        public string ErrorCaller
        {
            get { return MyCaller; }
            set { MyCaller = value; }
        }

        public string MainDir
        {
            get { return MyMainDir; }
            set { MyMainDir = value; }
        }

        public object DisplayMsg(short ThisMsgNumber, short ThisInstruct)
        {
            // Joins the two texts with a space. For example, DisplayMsg(2, 2) shows the picture
            // message followed by the printer instruction. An index outside either table throws,
            // and nothing here catches it.
            Interaction.MsgBox(errMsgs[ThisMsgNumber] + " " + ErrInsts[ThisInstruct], MsgBoxStyle.OkOnly);
            // Returns an empty string in every case.
            return "";
        }

        public void ClearErrorFile()
        {
            try
            {
                // Creates a file for logging errors that occur in app.  
                Microsoft.VisualBasic.FileIO.FileSystem fs = new Microsoft.VisualBasic.FileIO.FileSystem();
                // Passing false overwrites any existing log. MainDir is joined without a
                // separator, so it must end with one for the log to land inside that directory.
                var fileWriter = My.MyProject.Computer.FileSystem.OpenTextFileWriter(MyMainDir + "CAErrorLog.txt", false);
                // Open the file for updating. Create the file if it does not exist.
                fileWriter.WriteLine("New Error Log");
                // Any failure while opening or writing the log goes to the empty catch below, so
                // it is ignored without notice.
                fileWriter.Close();
            }
            catch (Exception)
            {
            }
        }

        public void DisplaySilentMsg(short ThisMsgNumber, short ThisInstruct)
        {
            try
            {
                // Creates a file for logging errors that occur in app.  
                Microsoft.VisualBasic.FileIO.FileSystem fs = new Microsoft.VisualBasic.FileIO.FileSystem();
                // Passing true appends, so earlier entries are kept. Only the caller name is
                // written.
                var fileWriter = My.MyProject.Computer.FileSystem.OpenTextFileWriter(MyMainDir + "CAErrorLog.txt", true);
                // Open the file for updating. Create the file if it does not exist.
                fileWriter.WriteLine("Function:" + MyCaller);
                fileWriter.Close();
            }
            catch (Exception)
            {
            }
        }
    }
}
