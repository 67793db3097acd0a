namespace JalmeRel {
    partial class Form1 {

        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            this.FSUIPC = new System.Windows.Forms.Timer(this.components);
            this.Prog = new System.Windows.Forms.Timer(this.components);
            this.CloseProg = new System.Windows.Forms.Timer(this.components);
            this.TryFSUIPC = new System.Windows.Forms.Timer(this.components);
            this.Wait = new System.Windows.Forms.Timer(this.components);
            this.FileChecker = new System.Windows.Forms.Timer(this.components);
            this.GroupBox8 = new System.Windows.Forms.GroupBox();
            this.label1 = new System.Windows.Forms.Label();
            this.Label33 = new System.Windows.Forms.Label();
            this.Panel3 = new System.Windows.Forms.Panel();
            this.Label31 = new System.Windows.Forms.Label();
            this.Label42 = new System.Windows.Forms.Label();
            this.Button1 = new System.Windows.Forms.Button();
            this.button2 = new System.Windows.Forms.Button();
            this.button3 = new System.Windows.Forms.Button();
            this.GroupBox8.SuspendLayout();
            this.Panel3.SuspendLayout();
            this.SuspendLayout();
            //
            // FSUIPC
            //
            this.FSUIPC.Interval = 100;
            this.FSUIPC.Tick += new System.EventHandler(this.FSUIPC_Tick_1);
            //
            // Prog
            //
            this.Prog.Interval = 50;
            this.Prog.Tick += new System.EventHandler(this.Prog_Tick);
            //
            // CloseProg
            //
            this.CloseProg.Interval = 1500;
            this.CloseProg.Tick += new System.EventHandler(this.CloseProg_Tick);
            //
            // TryFSUIPC
            //
            this.TryFSUIPC.Interval = 2000;
            this.TryFSUIPC.Tick += new System.EventHandler(this.TryFSUIPC_Tick);
            //
            // Wait
            //
            this.Wait.Interval = 200;
            this.Wait.Tick += new System.EventHandler(this.Wait_Tick);
            //
            // FileChecker
            //
            this.FileChecker.Enabled = true;
            this.FileChecker.Interval = 1000;
            this.FileChecker.Tick += new System.EventHandler(this.FileChecker_Tick);
            //
            // GroupBox8
            //
            this.GroupBox8.Controls.Add(this.Label33);
            this.GroupBox8.Controls.Add(this.label1);
            this.GroupBox8.Location = new System.Drawing.Point(4, 22);
            this.GroupBox8.Name = "GroupBox8";
            this.GroupBox8.Size = new System.Drawing.Size(272, 66);
            this.GroupBox8.TabStop = false;
            this.GroupBox8.Text = "Status";
            //
            // label1
            //
            this.label1.Location = new System.Drawing.Point(8, 18);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(256, 18);
            this.label1.Text = "No FS found";
            //
            // Label33
            //
            this.Label33.Location = new System.Drawing.Point(4, 40);
            this.Label33.Name = "Label33";
            this.Label33.Size = new System.Drawing.Size(256, 18);
            this.Label33.Text = "ICAO Position is closing";
            this.Label33.Visible = false;
            //
            // Panel3
            //
            this.Panel3.Controls.Add(this.Label31);
            this.Panel3.Controls.Add(this.Label42);
            this.Panel3.Location = new System.Drawing.Point(4, 2);
            this.Panel3.Name = "Panel3";
            this.Panel3.Size = new System.Drawing.Size(272, 18);
            //
            // Label31
            //
            this.Label31.Location = new System.Drawing.Point(0, 2);
            this.Label31.Name = "Label31";
            this.Label31.Size = new System.Drawing.Size(136, 15);
            //
            // Label42
            //
            this.Label42.Location = new System.Drawing.Point(140, 2);
            this.Label42.Name = "Label42";
            this.Label42.Size = new System.Drawing.Size(130, 15);
            this.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight;
            //
            // button2
            //
            this.button2.Location = new System.Drawing.Point(4, 94);
            this.button2.Name = "button2";
            this.button2.Size = new System.Drawing.Size(90, 23);
            this.button2.Text = "Reload ICAO";
            this.button2.Click += new System.EventHandler(this.button2_Click_1);
            //
            // button3
            //
            this.button3.Location = new System.Drawing.Point(98, 94);
            this.button3.Name = "button3";
            this.button3.Size = new System.Drawing.Size(90, 23);
            this.button3.Text = "Edit ICAO";
            this.button3.Click += new System.EventHandler(this.button3_Click);
            //
            // Button1
            //
            this.Button1.Location = new System.Drawing.Point(192, 94);
            this.Button1.Name = "Button1";
            this.Button1.Size = new System.Drawing.Size(84, 23);
            this.Button1.Text = "Close";
            this.Button1.Click += new System.EventHandler(this.Button1_Click);
            //
            // Form1
            //
            this.ClientSize = new System.Drawing.Size(280, 122);
            this.Controls.Add(this.Panel3);
            this.Controls.Add(this.GroupBox8);
            this.Controls.Add(this.button2);
            this.Controls.Add(this.button3);
            this.Controls.Add(this.Button1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.Name = "Form1";
            this.Load += new System.EventHandler(this.Form1_Load);
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.Form1_FormClosed);
            this.GroupBox8.ResumeLayout(false);
            this.Panel3.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}
