/*
 * Connects to a flight simulator through FSUIPC and works out which airport the aircraft is near
 * and which runway number its magnetic heading points to. It then writes that runway's factor from
 * Config\ICAO.txt to a simulator offset. Load reads ICAO.txt into the icao and dirFactor tables
 * and starts the TryFSUIPC timer, which retries opening the link until it succeeds and then starts
 * the FSUIPC and Prog timers. The FSUIPC tick copies position, altitude and heading into fields
 * and writes the factor back. The Prog tick turns those fields into the factor, testing one
 * airport slot and one ICAO slot per tick. A simulator version change reloads the airport table
 * through the Wait timer, and the close button or a missing MassLog.csi sets reCon so a closed
 * message goes out before CloseProg shuts the form.
 */
namespace JalmeRel {
    using System;
    using System.IO;
    using System.Windows.Forms;
    using FSUIPC;
    using System.Collections;
    using Microsoft.Win32;

    public partial class Form1 : Form {
        public Form1() {
            InitializeComponent();
        }

        /// <summary>
        /// Program folder with a trailing backslash; every log, marker and config path is built by
        /// appending a name to it.
        /// </summary>
        private string path = Application.StartupPath + "\\";
        /// <summary>
        /// Set by the close button and by FileChecker; the next FSUIPC tick sends the closed
        /// message once and clears it.
        /// </summary>
        private bool reCon;
        private string SystemName = SystemInformation.ComputerName;
        private Random rnd = new Random();
        private int fsVer1;
        /// <summary>
        /// Starts at 12, an index of "???" in fsVersion, so the first version read differs from it
        /// (unless it is 12) and triggers tableSelector; Set_ini_Writer also indexes fsVersion with
        /// it.
        /// </summary>
        private int fsVer2 = 12;
        /// <summary>
        /// Indexed by the version code read from offset 0x3308; codes 7 and 8 are the only ones
        /// tableSelector loads airport data for.
        /// </summary>
        private string[] fsVersion = new string[] { "???", "FS-98", "FS-2000", "CFS-2", "CFS-1", "FLY", "FS-2002", "FS-2004", "FS-X", "ESP", "???", "???", "???" };
        /// <summary>
        /// Airport tables: the row is the whole latitude degree, plus 200 for the south, so rows
        /// 0..90 and 200..290 are used; the column is a slot from 1, and a zero latitude marks the
        /// end of a row.
        /// </summary>
        private string[,] airport = new string[351, 1400];
        private double[,] airportLat = new double[351, 1400];
        private double[,] airportLon = new double[351, 1400];
        private Offset<short> fsVersionx = new Offset<short>(0x3308);
        private Offset<BitArray> fsuipcReg = new Offset<BitArray>(0x330C, 2);
        private Offset<string> fsMessage = new Offset<string>(0x3380, 128);
        private Offset<short> sendMsg = new Offset<short>(0x32FA);
        private byte fileExist;
        /// <summary>
        /// Write cursor while parsing ICAO.txt; after the CLOSE line it is one past the last filled
        /// slot.
        /// </summary>
        private short icaoSlot;
        private short lineNumber;
        private Offset<byte> brakeFactor = new Offset<byte>(0x7934);
        private double lat;
        private double lon;
        private Offset<long> latFS = new Offset<long>(0x560);
        private Offset<long> lonFS = new Offset<long>(0x568);
        /// <summary>
        /// Airport slot that Prog_Tick is testing in the current latitude row; it moves one slot
        /// per tick until the aircraft is inside that airport's box.
        /// </summary>
        private int airNum;
        private int latRow;
        /// <summary>
        /// True when the integer part of the 16.16 altitude value is below 100; above that no
        /// airport is matched.
        /// </summary>
        private bool lowAlt;
        private string line1;
        private short icaoMax;
        /// <summary>
        /// ICAO slot that Prog_Tick compares with the current airport; it moves one slot per tick
        /// and wraps from icaoMax back to 1.
        /// </summary>
        private short icaoCount;
        private int heading;
        private short mag;
        private Offset<short> fsMag = new Offset<short>(0x2A0);
        private Offset<int> fsHeading = new Offset<int>(0x580);
        private Offset<int> AltMeter = new Offset<int>(0x31E4);
        private string icaoText;
        /// <summary>
        /// One slot per airport; dirFactor columns 1..36 are runway numbers and the value is that
        /// runway's factor, with 0 meaning no entry.
        /// </summary>
        private string[] icao = new string[1000];
        private short[,] dirFactor = new short[1000, 37];
        private byte dir;
        /// <summary>
        /// Result of Prog_Tick, held in 0..20 and written to brakeFactor on each FSUIPC tick.
        /// </summary>
        private byte factor;
        private System.Windows.Forms.Timer FSUIPC;
        private System.Windows.Forms.Timer Prog;
        internal System.Windows.Forms.GroupBox GroupBox8;
        internal System.Windows.Forms.Label Label42;
        internal System.Windows.Forms.Label Label33;
        internal System.Windows.Forms.Label Label31;
        internal System.Windows.Forms.Panel Panel3;
        internal System.Windows.Forms.Button Button1;
        internal System.Windows.Forms.Timer CloseProg;
        internal System.Windows.Forms.Timer TryFSUIPC;
        internal System.Windows.Forms.Label label1;
        internal System.Windows.Forms.Button button2;
        internal System.Windows.Forms.Button button3;
        internal System.Windows.Forms.Timer Wait;
        internal System.Windows.Forms.Timer FileChecker;
        private System.ComponentModel.IContainer components = null;
        private string progName = "ICAO Position";


        private void Form1_Load(object sender, EventArgs e) {
            Size = new System.Drawing.Size(296, 160);
            this.MaximumSize = new System.Drawing.Size(296, 160);

            this.Text = progName;
            Icon = ICAO_Position.Properties.Resources.SELLAVEX;

            Label31.Text = "Version " + Application.ProductVersion;

            // ICAOLog.txt is overwritten at each start, while Log.txt below is appended to.
            TextWriter writeLog = new StreamWriter(path + "ICAOLog.txt", false);
            writeLog.WriteLine("-----------------------------------");
            writeLog.WriteLine(DateTime.Now + " --> Session started");
            writeLog.Close();

            TextWriter logWrite = new StreamWriter(path + "Log.txt", true);
            logWrite.WriteLine(DateTime.Now + " --> ICAO Session started");
            logWrite.Close();

            Label42.Text = SystemName;

            // The form closes unless at least one of these program files sits in the same folder;
            // the next check does the same for the data files.
            bool programm = File.Exists(path + "C_Boeing737NG.exe") || File.Exists(path + "SELLAVEX AutoBrake.exe") || File.Exists(path + "C_AutoBrake_Pro_Airbus.exe") || File.Exists(path + "Airbus_A320.exe");
            if (!programm) Close();

            programm = File.Exists(path + "Code.ini") || File.Exists(path + "Customer.txt") || File.Exists(path + "CustomerData.txt") || File.Exists(path + "CodeIP.ini");
            if (!programm) Close();

            sloped_Reader();

            // Connection attempts run from a timer, so the form stays usable while no simulator is
            // running.
            TryFSUIPC.Start();
        }

        private void FileChecker_Tick(object sender, EventArgs e) {
            // A missing MassLog.csi ends the session the same way the close button does, logging a
            // break off instead of a manual close.
            if (!File.Exists(path + "MassLog.csi")) {
                reCon = true;
                CloseProg.Start();
                Button1.Enabled = false;
                Label33.Visible = true;
                Label33.Location = new System.Drawing.Point(4, 40);
                Set_ini_Writer();

                TextWriter writeLog = new StreamWriter(path + "ICAOLog.txt", true);
                writeLog.WriteLine(DateTime.Now + " --> Session break off");
                writeLog.Close();

                TextWriter logWrite = new StreamWriter(path + "Log.txt", true);
                logWrite.WriteLine(DateTime.Now + " --> ICAO Session break off");
                logWrite.Close();
            }
        }

        /// <summary>
        /// On success the retry timer stops and the read and compute timers start; on any failure
        /// those two stop and the retry timer keeps running, so the attempt repeats each tick.
        /// </summary>
        private void TryFSUIPC_Tick(object sender, EventArgs e) {

            try {
                FSUIPCConnection.Open();
                FSUIPC.Start();
                TryFSUIPC.Stop();
                Prog.Start();
                label1.Text = "FSUIPC Okay";
            }
            catch {
                if (Convert.ToBoolean(FSUIPCError.FSUIPC_ERR_NOTOPEN)) label1.Text = "No FS found";
                FSUIPC.Stop();
                TryFSUIPC.Start();
                Prog.Stop();
            }
        }

        private void Form1_FormClosed(object sender, FormClosedEventArgs e) {
            FSUIPCConnection.Close();
            Set_ini_Writer();

            TextWriter logWrite = new StreamWriter(path + "ICAOLog.txt", true);
            logWrite.WriteLine(DateTime.Now + " --> Session closed");
            logWrite.WriteLine("-----------------------------------");
            logWrite.Close();

            TextWriter writeLog = new StreamWriter(path + "Log.txt", true);
            writeLog.WriteLine(DateTime.Now + " --> ICAO Session closed");
            writeLog.Close();

            // Removes the marker file whose absence FileChecker treats as a reason to close.
            File.Delete(path + "MassLog.csi");
        }

        private void FSUIPC_Tick_1(object sender, EventArgs e) {
            try {
                // Process exchanges all declared offsets in one call, so values set on offsets
                // during this tick, such as brakeFactor and the message, go out on the next call.
                FSUIPCConnection.Process();

                fsVer1 = fsVersionx.Value;

                if (fsVer2 != fsVer1) {
                    fsVer2 = fsVer1;
                    tableSelector();
                }

                // The raw latitude is degrees times 10001750 times 2^32 over 90; a raw value of
                // 10001750 × 2^32 gives 90.0, and negative values give the south.
                lat = ((latFS.Value * 90.0) / 10001750.0) / 4294967296.0;
                // The full signed 64-bit range maps to 360 degrees, so 2^62 gives 90 east and
                // negative values give the west.
                lon = (lonFS.Value * 360.0) / 18446744073709551616.0;

                lowAlt = AltMeter.Value / 65536 < 100;
                // 8.3819e-08 is about 360/2^32, so the 32-bit heading maps to degrees; 2^30 gives
                // 90.
                heading = Convert.ToInt32(fsHeading.Value * 8.3819e-08);
                // Variation uses 65536 units per 360 degrees; subtracting it below gives a
                // magnetic heading that can be negative, e.g. true 10 with variation 15 gives -5.
                mag = Convert.ToInt16(fsMag.Value * 360 / 65536);
                brakeFactor.Value = factor;
                heading -= mag;

                if (reCon == true) {
                    sendMsg.Value = 6;
                    fsMessage.Value = progName + " - Closed";
                    reCon = false;
                }

            }
            catch (FSUIPCException fsex) {

                // Only the send-message error starts a reconnect; other FSUIPC errors are rethrown
                // out of this handler, since the catch below does not see exceptions thrown from a
                // sibling catch.
                if (fsex.FSUIPCErrorCode == FSUIPCError.FSUIPC_ERR_SENDMSG ) {
                    Prog.Stop();
                    FSUIPC.Stop();
                    FSUIPCConnection.Close();
                    TryFSUIPC.Start();
                    TextWriter writeLog = new StreamWriter(path + "ICAOLog.txt", true);
                    writeLog.WriteLine(DateTime.Now + " --> Connection lost");
                    writeLog.Close();
                }
                else {
                    throw fsex;
                }
            }
            catch (Exception) {
                // Any other failure shows the enum name FSUIPC_ERR_DATA, tears the link down and
                // restarts the retry loop.
                label1.Text = Convert.ToString(FSUIPCError.FSUIPC_ERR_DATA);
                Prog.Stop();
                FSUIPC.Stop();
                FSUIPCConnection.Close();
                TryFSUIPC.Start();
                TextWriter writeLog = new StreamWriter(path + "ICAOLog.txt", true);
                writeLog.WriteLine(DateTime.Now + " --> Connection lost");
                writeLog.Close();
            }
        }

        private void Prog_Tick(object sender, EventArgs e) {

            int magHeading;
            double rot;
            byte dirRwy;

            // A negative heading wraps into 0..360: -20 becomes 180 - 20 + 180 = 340.
            if (heading < 0) magHeading = 180 - Math.Abs(heading) + 180; else magHeading = heading;

            // The runway number is the heading over ten, rounded: 243 gives 24.3 and runway 24, 62
            // gives runway 6.
            rot = magHeading * 0.1;
            rot = Math.Round(rot, 0);
            dirRwy = Convert.ToByte(rot);
            // Headings near north map to 36 rather than 0: 3 gives 0.3, rounded to 0, then 36.
            if (magHeading > 355 || magHeading < 6) dirRwy = 36;             

            // Same row rule as airportData: 50.03 gives row 50, -33.9 gives 33 + 200 = 233.
            if (lat >= 0) latRow = (int)Math.Abs(lat); else {
                latRow = (int)Math.Abs(lat);
                latRow += 200;
            }

            if (lowAlt) {
                // A ±0.042 degree box on latitude and longitude; inside it airNum stays put,
                // outside it steps one slot and returns to 1 at the zero end-marker, so finding an
                // airport can take as many ticks as its row has entries.
                if (lat < airportLat[latRow, airNum] + 0.042 && lat > airportLat[latRow, airNum] - 0.042 && lon < airportLon[latRow, airNum] + 0.042 && lon > airportLon[latRow, airNum] - 0.042) icaoText = airport[latRow, airNum]; else {
                    icaoText = "NC";
                    airNum++;
                    if (airNum > 1400) airNum = 1;
                    if (airportLat[latRow, airNum] == 0) airNum = 1;
                }
            }
            else icaoText = "NC";

            if (icaoText != "NC") {
                // Until the ICAO slot matches the current airport the factor stays 0 and the slot
                // advances one per tick, wrapping after icaoMax.
                if (icao[icaoCount] != icaoText) {
                    icaoCount++;
                    if (icaoCount > icaoMax) icaoCount = 1;
                    factor = 0;
                }
                else {
                    // A missing runway entry falls back to the next number (36 wraps to 1), then
                    // the previous one; at EDLW a heading of 72 gives runway 7, empty, then 8,
                    // empty, then 6 with 12, so the factor is 12.
                    if (dirFactor[icaoCount,dirRwy] == 0) {
                        int nextRwy = dirRwy + 1 > 36 ? 1 : dirRwy + 1;
                        if (dirFactor[icaoCount, nextRwy] > 0) factor = (byte)dirFactor[icaoCount, nextRwy];
                        else if (dirFactor[icaoCount, dirRwy - 1] > 0) factor = (byte)dirFactor[icaoCount, dirRwy - 1];
                        else factor = 0;
                    }
                    else factor = (byte)dirFactor[icaoCount, dirRwy];
                }
            }
            else factor = 0;

            if (factor < 0) factor = 0;
            // ICAO.txt allows two-digit factors up to 99, but the value written is capped at 20.
            if (factor > 20) factor = 20;

        }

        /// <summary>
        /// Does not close at once: reCon lets the next FSUIPC tick send the closed message, and the
        /// CloseProg timer later closes the link and the form.
        /// </summary>
        private void Button1_Click(object sender, EventArgs e) {
            reCon = true;
            CloseProg.Start();
            Button1.Enabled = false;
            Label33.Visible = true;
            Label33.Location = new System.Drawing.Point(4, 40);
            Set_ini_Writer();

            TextWriter writeLog = new StreamWriter(path + "ICAOLog.txt", true);
            writeLog.WriteLine(DateTime.Now + " --> Session manually closed");
            writeLog.Close();

            TextWriter logWrite = new StreamWriter(path + "Log.txt", true);
            logWrite.WriteLine(DateTime.Now + " --> ICAO Session manually closed");
            logWrite.Close();
        }

        private void button2_Click_1(object sender, EventArgs e) {
            // Reloads ICAO.txt after edits and beeps as confirmation; the airport table is left as
            // it is.
            sloped_Reader();
            System.Media.SystemSounds.Exclamation.Play();
        }

        private void button3_Click(object sender, EventArgs e) {
            // Opens ICAO.txt with the shell Edit verb; changes reach the running tables only after
            // the reload button.
            System.Diagnostics.Process editProcess = new System.Diagnostics.Process();

            editProcess.StartInfo.FileName = path + "Config\\" + "ICAO.txt";
            editProcess.StartInfo.Verb = "Edit";
            editProcess.StartInfo.CreateNoWindow = false;
            editProcess.Start();
        }

        private void CloseProg_Tick(object sender, EventArgs e) {
            FSUIPCConnection.Close();
            Close();
        }   

        private void sloped_Reader() {

            icaoSlot = 0;
            // lineNumber starts at 2 so that after its increment it matches the file line number,
            // counting both header lines.
            lineNumber = 2;
            // check holds the raw line for error messages; lastLine keeps the last line with a
            // format error, which the fatal message shows.
            string check = "??";
            string lastLine = "??";
            TextReader read = null;
            // A reload starts from empty tables, so no slot keeps an entry of the file before.
            Array.Clear(icao, 0, icao.Length);
            Array.Clear(dirFactor, 0, dirFactor.Length);

            try {

                read = new StreamReader(path + "Config\\" + "ICAO.txt");
                // The two header lines are skipped without parsing.
                read.ReadLine();
                read.ReadLine();
                do {
                    icaoSlot++;

                    line1 = read.ReadLine();
                    check = line1;

                    // Without a CLOSE line, ReadLine returns null at the end and ToUpper throws
                    // outside the inner try, which lands in the final catch below.
                    if (line1.ToUpper() != "CLOSE") {
                        try {
                            lineNumber++;
                            // Only a repeat of the previous slot's ICAO is merged, so EDLW,06 and
                            // EDLW,24 share one slot; a repeat further down gets a new slot.
                            if (line1.Substring(0, line1.IndexOf(",")) == icao[icaoSlot-1]) icaoSlot--;  // if doubled

                            // Fixed two-digit fields: "EDDL,23,08" gives EDDL, then "23,08",
                            // runway 23, then "08", factor 8; a runway above 36 or a slot past 999
                            // throws into the catch.
                            icao[icaoSlot] = line1.Substring(0, line1.IndexOf(","));
                            line1 = line1.Remove(0, line1.IndexOf(",") + 1);
                            dir = Convert.ToByte(line1.Substring(0, 2));
                            line1 = line1.Remove(0, 3);
                            dirFactor[icaoSlot, dir] = Convert.ToByte(line1.Substring(0, 2));
                        }
                        catch {
                            // The error is shown and parsing goes on with the next line; the slot
                            // advance made for the failed line is not undone.
                            if (line1 == "" || line1.Contains(" ")) MessageBox.Show("Read Error in ICAO.txt file! \nThe following line contains a SPACE or is empty!\n\nCheck first the following line (Line number: " + lineNumber + ")\n --> " + check, "File Info", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            else {
                                lastLine = check;
                                MessageBox.Show("Read Error in ICAO.txt file! \nCheck ICAO.txt file for correct format\nICAO,XX,YY    XX=RWY / YY=Factor.\n\nCheck first the following line (Line number: " + lineNumber + ")\n --> " + check, "File Info", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            }
                        }
                    }
                }
                while (line1.ToUpper() != "CLOSE");
                read.Close();
                // icaoSlot has already been advanced past the CLOSE line, so icaoMax is the last
                // filled slot.
                icaoMax = icaoSlot;
                icaoMax--;
            }
            catch (FileNotFoundException) {
                // A missing file or Config folder leads to the default file being written and
                // loaded.
                TextWriter logWrite = new StreamWriter(path + "Log.txt", true);
                logWrite.WriteLine(DateTime.Now + " --> ICAO base file created");
                logWrite.Close();
                sloped_Writer();
            }
            catch (FileLoadException se) {
                MessageBox.Show(se.Message, "File Info", MessageBoxButtons.OK);
            }
            catch (FieldAccessException fieldError) {
                MessageBox.Show(fieldError.Message + "\nICAO Error!", progName, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            catch (DirectoryNotFoundException) {
                TextWriter logWrite = new StreamWriter(path + "Log.txt", true);
                logWrite.WriteLine(DateTime.Now + " --> Config folder created by ICAO Position program");
                logWrite.WriteLine(DateTime.Now + " --> ICAO base file created");
                logWrite.Close();
                sloped_Writer();
            }
            catch {
                // Puts a placeholder XXXX with runway 10 factor 10 in the current slot; icaoMax is
                // not updated on this path.
                icao[icaoSlot] = "XXXX";
                dirFactor[icaoSlot,10] = 10;
                read?.Close();
                MessageBox.Show("Fatal Read Error in ICAO.txt file! \nThe last line has to be CLOSE\n\nCheck first the following line (Line number: " + lineNumber + ")\n --> " + lastLine, "File Info", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void Set_ini_Writer() {

            // Overwrites the ini with the name of version fsVer2, which is "???" until a version
            // has been read.
            if (!Directory.Exists(path + "config\\")) Directory.CreateDirectory(path + "config\\");

            TextWriter write = new StreamWriter(path + "config\\" + progName + ".ini");
            write.WriteLine("[" + progName + "]");
            write.WriteLine("FS-Version = " + fsVersion[fsVer2]);
            write.Close();
        }

        private void sloped_Writer() {

            if (!Directory.Exists(path + "config\\")) Directory.CreateDirectory(path + "config\\");

            // Writes the default table, then parses it by the same fixed rules as sloped_Reader
            // but with no error handling; the tables are not cleared here, so the caller clears
            // them first.
            TextWriter slope = new StreamWriter(path + "Config\\ICAO.txt");
            slope.WriteLine("[ICAO],[direction],[factor] --> factor 10=norm, 01-09=bad/sloped negative, 11-20=good/sloped positive");
            slope.WriteLine("!! Make sure the LAST LINE of this file is the word   CLOSE   !!");
            slope.WriteLine("EDLW,06,12");
            slope.WriteLine("EDLW,24,12");
            slope.WriteLine("EDDL,05,12");
            slope.WriteLine("EDDL,23,08");
            slope.WriteLine("EDDL,26,08");
            slope.WriteLine("EDDS,07,11");
            slope.WriteLine("EDDS,25,11");
            slope.WriteLine("VNLK,06,15");
            slope.WriteLine("VNLK,24,04");
            slope.WriteLine("00CO,07,11");
            slope.WriteLine("CLOSE");
            slope.Close();

            icaoSlot = 0;
            TextReader reader = new StreamReader(path + "Config\\" + "ICAO.txt");
            reader.ReadLine();
            reader.ReadLine();
            do {
                icaoSlot++;

                line1 = reader.ReadLine();

                if (line1.ToUpper() != "CLOSE") {

                    if (line1.Substring(0, line1.IndexOf(",")) == icao[icaoSlot-1]) icaoSlot--;  // if doubled

                    icao[icaoSlot] = line1.Substring(0, line1.IndexOf(","));
                    line1 = line1.Remove(0, line1.IndexOf(",") + 1);
                    dir = Convert.ToByte(line1.Substring(0, 2));
                    line1 = line1.Remove(0, 3);
                    dirFactor[icaoSlot, dir] = Convert.ToByte(line1.Substring(0, 2));
                }
            }
            while (line1.ToUpper() != "CLOSE");
            reader.Close();
            icaoMax = icaoSlot;
            icaoMax--;

            System.Media.SystemSounds.Exclamation.Play();
        }

        private void tableSelector() {

            // For codes 7 and 8 the FSUIPC timer pauses and the load runs later from the Wait
            // tick, so the form can return to the message loop and draw the restored window and
            // label before the blocking read.
            if ((fsVer2 >= 7) && (fsVer2 <= 8)) {
                FSUIPC.Stop();
                WindowState = FormWindowState.Normal;
                label1.Text = "Reading Airport Data Table";
                Wait.Start();
            }
            else {
                // Other versions only write the ini; the airport tables stay as they were.
                label1.Text = "No FS9 or FSX identified !";
                System.Media.SystemSounds.Exclamation.Play();

                Set_ini_Writer();
            }
        }

        private void Wait_Tick(object sender, EventArgs e) {

            // Runs once: it loads the table matching fsVer2, stops itself, minimizes the form and
            // resumes the FSUIPC timer.
            if (fsVer2 == 7) {
                airportDataFS9();
            }
            else {
                if (fsVer2 == 8) {
                    airportDataFSX();
                }
            }

            label1.Text = "FSUIPC Okay";
            Wait.Stop();
            System.Media.SystemSounds.Exclamation.Play();

            Set_ini_Writer();

            WindowState = FormWindowState.Minimized;
            FSUIPC.Start();
        }

        private void airportDataFS9() {
            airportData("AirportsFS9.txt");
        }

        private void airportDataFSX() {
            airportData("AirportsFSX.txt");
        }

        /// <summary>
        /// Loads Config\[file]: lines ICAO,latitude,longitude in decimal degrees, south and west
        /// negative. Each airport goes into the row of its whole latitude degree (south + 200), in
        /// the row's next slot from 1; slot 1399 stays empty as the zero end-marker of Prog_Tick.
        /// </summary>
        private void airportData(string file) {
            // Clearing first means a version switch drops the other file's airports.
            Array.Clear(airport, 0, airport.Length);
            Array.Clear(airportLat, 0, airportLat.Length);
            Array.Clear(airportLon, 0, airportLon.Length);
            foreach (string line in File.ReadAllLines(path + "Config\\" + file)) {
                string[] field = line.Split(',');
                // Lines with fewer than three fields, such as blank ones, are skipped.
                if (field.Length < 3) continue;
                // Invariant culture makes '.' the decimal point whatever the system locale.
                double latitude = double.Parse(field[1], System.Globalization.CultureInfo.InvariantCulture);
                // Example: "EDDL,51.28,6.76" goes to row 51; a latitude of -33.9 goes to row 233.
                int row = (int)Math.Abs(latitude) + (latitude < 0 ? 200 : 0);
                int slot = 1;
                while (slot < 1399 && airport[row, slot] != null) slot++;
                // When a row is full the airport is dropped, keeping slot 1399 as the end-marker.
                if (slot == 1399) continue;
                airport[row, slot] = field[0];
                airportLat[row, slot] = latitude;
                airportLon[row, slot] = double.Parse(field[2], System.Globalization.CultureInfo.InvariantCulture);
            }
        }

    }
}
