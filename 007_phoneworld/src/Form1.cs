/*
 * Simulates a phone keypad in a Windows Forms window. Digit buttons build a number in a read-only
 * text box. Record captures audio through the Windows MCI string interface and saves it as
 * C:\phone\<number>.wav. Call plays a ring sound a few times, then plays that saved file or a
 * failed-connection sound. Each button field is wrapped in a property, so assigning a button in
 * InitializeComponent also attaches its Click handler. The dialled text is the shared state:
 * Record, Call and the digit keys read or change it, and Call copies it into lastnumber for the #
 * key.
 */
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using phone_world.My;
using phone_world.My.Resources;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace phone_world
{
	/// <summary>
	/// Designer-style form in which every button's behaviour hangs off a Click handler wired by its
	/// property setter rather than inside InitializeComponent.
	/// </summary>
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public class Form1 : Form
	{
		private IContainer components;
		private System.Windows.Forms.TextBox _txtphonenumber;
		private System.Windows.Forms.Button _btnring;
		private System.Windows.Forms.Button _btnmake;
		private System.Windows.Forms.Button _btn7;
		private System.Windows.Forms.Button _btn8;
		private System.Windows.Forms.Button _btn9;
		private System.Windows.Forms.Button _btn4;
		private System.Windows.Forms.Button _btn5;
		private System.Windows.Forms.Button _btn6;
		private System.Windows.Forms.Button _btn3;
		private System.Windows.Forms.Button _btn2;
		private System.Windows.Forms.Button _btn1;
		private System.Windows.Forms.Button _btnredial;
		private System.Windows.Forms.Button _btnc;
		private System.Windows.Forms.Button _btn0;
		private System.Windows.Forms.ListBox _ListBox1;
		private System.Windows.Forms.Label _Label1;
		private System.Windows.Forms.Button _btnquit;
		private System.Windows.Forms.Button _btnhelp;
		/// <summary>
		/// Number restored by the # key. It holds "0" until the first call that finds a recording.
		/// </summary>
		private string lastnumber = "0";
		/// <summary>
		/// Random source for how many times the ring sound plays before a recorded number answers.
		/// </summary>
		private System.Random ranum;
		/// <summary>
		/// Countdown of ring sounds still to play in btnring_Click, reset on each call.
		/// </summary>
		private int rings;

		/// <summary>
		/// Binds the ANSI MCI entry point. VBByRefStr passes each string by reference as Visual
		/// Basic does. Callers pass an empty return buffer with length 0 and no callback window, so
		/// no reply text is read.
		/// </summary>
		[DllImport("winmm.dll", EntryPoint = "mciSendStringA", CharSet = CharSet.Ansi, ExactSpelling = true, SetLastError = true)]
		private static extern int mciSendString([MarshalAs(UnmanagedType.VBByRefStr)] ref string lpstrCommand, [MarshalAs(UnmanagedType.VBByRefStr)] ref string lpstrReturnString, int uReturnLength, int hwndCallback);

		/// <summary>
		/// Load is hooked and the random source created before InitializeComponent. The property
		/// setters run during InitializeComponent and attach the Click handlers there.
		/// </summary>
		public Form1()
		{
			base.Load += this.Form1_Load;
			this.ranum = new System.Random();
			this.InitializeComponent();
		}

		/// <summary>
		/// Disposes the designer container only when called from Dispose(), not from a finalizer.
		/// The finally block still lets the base form release its handle if that throws.
		/// </summary>
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && this.components != null)
					this.components.Dispose();
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		/// <summary>
		/// Every assignment here such as this.btn7 = new Button() goes through the matching
		/// property setter, which is what subscribes the button's Click handler.
		/// </summary>
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.txtphonenumber = new System.Windows.Forms.TextBox();
			this.btnring = new System.Windows.Forms.Button();
			this.btnmake = new System.Windows.Forms.Button();
			this.btn7 = new System.Windows.Forms.Button();
			this.btn8 = new System.Windows.Forms.Button();
			this.btn9 = new System.Windows.Forms.Button();
			this.btn4 = new System.Windows.Forms.Button();
			this.btn5 = new System.Windows.Forms.Button();
			this.btn6 = new System.Windows.Forms.Button();
			this.btn3 = new System.Windows.Forms.Button();
			this.btn2 = new System.Windows.Forms.Button();
			this.btn1 = new System.Windows.Forms.Button();
			this.btnredial = new System.Windows.Forms.Button();
			this.btnc = new System.Windows.Forms.Button();
			this.btn0 = new System.Windows.Forms.Button();
			this.ListBox1 = new System.Windows.Forms.ListBox();
			this.Label1 = new System.Windows.Forms.Label();
			this.btnquit = new System.Windows.Forms.Button();
			this.btnhelp = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// txtphonenumber
			// 
			this.txtphonenumber.BackColor = System.Drawing.SystemColors.Control;
			this.txtphonenumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.txtphonenumber.Enabled = false;
			this.txtphonenumber.Font = new System.Drawing.Font("Arial", 15.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.txtphonenumber.Location = new System.Drawing.Point(14, 105);
			this.txtphonenumber.Name = "txtphonenumber";
			this.txtphonenumber.ReadOnly = true;
			this.txtphonenumber.Size = new System.Drawing.Size(137, 32);
			this.txtphonenumber.TabIndex = 0;
			this.txtphonenumber.TabStop = false;
			this.txtphonenumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
			// 
			// btnring
			// 
			this.btnring.Location = new System.Drawing.Point(12, 143);
			this.btnring.Name = "btnring";
			this.btnring.Size = new System.Drawing.Size(67, 23);
			this.btnring.TabIndex = 1;
			this.btnring.Text = "Call";
			this.btnring.UseVisualStyleBackColor = true;
			// 
			// btnmake
			// 
			this.btnmake.Location = new System.Drawing.Point(85, 143);
			this.btnmake.Name = "btnmake";
			this.btnmake.Size = new System.Drawing.Size(66, 23);
			this.btnmake.TabIndex = 2;
			this.btnmake.Text = "Record";
			this.btnmake.UseVisualStyleBackColor = true;
			// 
			// btn7
			// 
			this.btn7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn7.Location = new System.Drawing.Point(13, 12);
			this.btn7.Name = "btn7";
			this.btn7.Size = new System.Drawing.Size(30, 25);
			this.btn7.TabIndex = 4;
			this.btn7.Text = "7";
			this.btn7.UseVisualStyleBackColor = true;
			// 
			// btn8
			// 
			this.btn8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn8.Location = new System.Drawing.Point(49, 12);
			this.btn8.Name = "btn8";
			this.btn8.Size = new System.Drawing.Size(30, 25);
			this.btn8.TabIndex = 5;
			this.btn8.Text = "8";
			this.btn8.UseVisualStyleBackColor = true;
			// 
			// btn9
			// 
			this.btn9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn9.Location = new System.Drawing.Point(85, 12);
			this.btn9.Name = "btn9";
			this.btn9.Size = new System.Drawing.Size(30, 25);
			this.btn9.TabIndex = 6;
			this.btn9.Text = "9";
			this.btn9.UseVisualStyleBackColor = true;
			// 
			// btn4
			// 
			this.btn4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn4.Location = new System.Drawing.Point(13, 43);
			this.btn4.Name = "btn4";
			this.btn4.Size = new System.Drawing.Size(30, 25);
			this.btn4.TabIndex = 7;
			this.btn4.Text = "4";
			this.btn4.UseVisualStyleBackColor = true;
			// 
			// btn5
			// 
			this.btn5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn5.Location = new System.Drawing.Point(49, 43);
			this.btn5.Name = "btn5";
			this.btn5.Size = new System.Drawing.Size(30, 25);
			this.btn5.TabIndex = 8;
			this.btn5.Text = "5";
			this.btn5.UseVisualStyleBackColor = true;
			// 
			// btn6
			// 
			this.btn6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn6.Location = new System.Drawing.Point(85, 43);
			this.btn6.Name = "btn6";
			this.btn6.Size = new System.Drawing.Size(30, 25);
			this.btn6.TabIndex = 9;
			this.btn6.Text = "6";
			this.btn6.UseVisualStyleBackColor = true;
			// 
			// btn3
			// 
			this.btn3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn3.Location = new System.Drawing.Point(85, 74);
			this.btn3.Name = "btn3";
			this.btn3.Size = new System.Drawing.Size(30, 25);
			this.btn3.TabIndex = 12;
			this.btn3.Text = "3";
			this.btn3.UseVisualStyleBackColor = true;
			// 
			// btn2
			// 
			this.btn2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn2.Location = new System.Drawing.Point(49, 74);
			this.btn2.Name = "btn2";
			this.btn2.Size = new System.Drawing.Size(30, 25);
			this.btn2.TabIndex = 11;
			this.btn2.Text = "2";
			this.btn2.UseVisualStyleBackColor = true;
			// 
			// btn1
			// 
			this.btn1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn1.Location = new System.Drawing.Point(13, 74);
			this.btn1.Name = "btn1";
			this.btn1.Size = new System.Drawing.Size(30, 25);
			this.btn1.TabIndex = 10;
			this.btn1.Text = "1";
			this.btn1.UseVisualStyleBackColor = true;
			// 
			// btnredial
			// 
			this.btnredial.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btnredial.Location = new System.Drawing.Point(121, 74);
			this.btnredial.Name = "btnredial";
			this.btnredial.Size = new System.Drawing.Size(30, 25);
			this.btnredial.TabIndex = 15;
			this.btnredial.Text = "#";
			this.btnredial.UseVisualStyleBackColor = true;
			// 
			// btnc
			// 
			this.btnc.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btnc.Location = new System.Drawing.Point(121, 43);
			this.btnc.Name = "btnc";
			this.btnc.Size = new System.Drawing.Size(30, 25);
			this.btnc.TabIndex = 14;
			this.btnc.Text = "C";
			this.btnc.UseVisualStyleBackColor = true;
			// 
			// btn0
			// 
			this.btn0.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.btn0.Location = new System.Drawing.Point(121, 12);
			this.btn0.Name = "btn0";
			this.btn0.Size = new System.Drawing.Size(30, 25);
			this.btn0.TabIndex = 13;
			this.btn0.Text = "0";
			this.btn0.UseVisualStyleBackColor = true;
			// 
			// ListBox1
			// 
			this.ListBox1.FormattingEnabled = true;
			this.ListBox1.Location = new System.Drawing.Point(157, 29);
			this.ListBox1.Name = "ListBox1";
			this.ListBox1.Size = new System.Drawing.Size(121, 108);
			this.ListBox1.TabIndex = 16;
			// 
			// Label1
			// 
			this.Label1.AutoSize = true;
			this.Label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.Label1.Location = new System.Drawing.Point(156, 9);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(122, 16);
			this.Label1.TabIndex = 17;
			this.Label1.Text = "Recent Call History";
			// 
			// btnquit
			// 
			this.btnquit.Location = new System.Drawing.Point(222, 143);
			this.btnquit.Name = "btnquit";
			this.btnquit.Size = new System.Drawing.Size(56, 23);
			this.btnquit.TabIndex = 18;
			this.btnquit.Text = "Quit";
			this.btnquit.UseVisualStyleBackColor = true;
			// 
			// btnhelp
			// 
			this.btnhelp.Location = new System.Drawing.Point(157, 143);
			this.btnhelp.Name = "btnhelp";
			this.btnhelp.Size = new System.Drawing.Size(59, 23);
			this.btnhelp.TabIndex = 19;
			this.btnhelp.Text = "Help";
			this.btnhelp.UseVisualStyleBackColor = true;
			// 
			// Form1
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(284, 171);
			this.ControlBox = false;
			this.Controls.Add(this.btnhelp);
			this.Controls.Add(this.btnquit);
			this.Controls.Add(this.Label1);
			this.Controls.Add(this.ListBox1);
			this.Controls.Add(this.btnredial);
			this.Controls.Add(this.btnc);
			this.Controls.Add(this.btn0);
			this.Controls.Add(this.btn3);
			this.Controls.Add(this.btn2);
			this.Controls.Add(this.btn1);
			this.Controls.Add(this.btn6);
			this.Controls.Add(this.btn5);
			this.Controls.Add(this.btn4);
			this.Controls.Add(this.btn9);
			this.Controls.Add(this.btn8);
			this.Controls.Add(this.btn7);
			this.Controls.Add(this.btnmake);
			this.Controls.Add(this.btnring);
			this.Controls.Add(this.txtphonenumber);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.Name = "Form1";
			this.Text = "Phone simulator - 0.4 - by pelvorio";
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		/// <summary>
		/// The display box has no Click handler, so its setter only stores the field.
		/// </summary>
		internal virtual System.Windows.Forms.TextBox txtphonenumber
		{
			get
			{
				return this._txtphonenumber;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._txtphonenumber = value;
			}
		}

		internal virtual System.Windows.Forms.Button btnring
		{
			get
			{
				return this._btnring;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Delegates compare equal by target and method, so this new instance can
				// unsubscribe the handler that was attached to the previous button.
				EventHandler eventHandler = new EventHandler(this.btnring_Click);
				// Detaching from the old button first keeps a replaced control from still calling
				// btnring_Click. Attaching only when non-null lets the property be set to null.
				if (this._btnring != null)
					this._btnring.Click -= eventHandler;
				this._btnring = value;
				if (this._btnring != null)
					this._btnring.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btnmake
		{
			get
			{
				return this._btnmake;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btnmake_Click);
				if (this._btnmake != null)
					this._btnmake.Click -= eventHandler;
				this._btnmake = value;
				if (this._btnmake != null)
					this._btnmake.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn7
		{
			get
			{
				return this._btn7;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn7_Click);
				if (this._btn7 != null)
					this._btn7.Click -= eventHandler;
				this._btn7 = value;
				if (this._btn7 != null)
					this._btn7.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn8
		{
			get
			{
				return this._btn8;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn8_Click);
				if (this._btn8 != null)
					this._btn8.Click -= eventHandler;
				this._btn8 = value;
				if (this._btn8 != null)
					this._btn8.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn9
		{
			get
			{
				return this._btn9;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn9_Click);
				if (this._btn9 != null)
					this._btn9.Click -= eventHandler;
				this._btn9 = value;
				if (this._btn9 != null)
					this._btn9.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn4
		{
			get
			{
				return this._btn4;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn4_Click);
				if (this._btn4 != null)
					this._btn4.Click -= eventHandler;
				this._btn4 = value;
				if (this._btn4 != null)
					this._btn4.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn5
		{
			get
			{
				return this._btn5;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn5_Click);
				if (this._btn5 != null)
					this._btn5.Click -= eventHandler;
				this._btn5 = value;
				if (this._btn5 != null)
					this._btn5.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn6
		{
			get
			{
				return this._btn6;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn6_Click);
				if (this._btn6 != null)
					this._btn6.Click -= eventHandler;
				this._btn6 = value;
				if (this._btn6 != null)
					this._btn6.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn3
		{
			get
			{
				return this._btn3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn3_Click);
				if (this._btn3 != null)
					this._btn3.Click -= eventHandler;
				this._btn3 = value;
				if (this._btn3 != null)
					this._btn3.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn2
		{
			get
			{
				return this._btn2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn2_Click);
				if (this._btn2 != null)
					this._btn2.Click -= eventHandler;
				this._btn2 = value;
				if (this._btn2 != null)
					this._btn2.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn1
		{
			get
			{
				return this._btn1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn1_Click);
				if (this._btn1 != null)
					this._btn1.Click -= eventHandler;
				this._btn1 = value;
				if (this._btn1 != null)
					this._btn1.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btnredial
		{
			get
			{
				return this._btnredial;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btnredial_Click);
				if (this._btnredial != null)
					this._btnredial.Click -= eventHandler;
				this._btnredial = value;
				if (this._btnredial != null)
					this._btnredial.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btnc
		{
			get
			{
				return this._btnc;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btnc_Click);
				if (this._btnc != null)
					this._btnc.Click -= eventHandler;
				this._btnc = value;
				if (this._btnc != null)
					this._btnc.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btn0
		{
			get
			{
				return this._btn0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btn0_Click);
				if (this._btn0 != null)
					this._btn0.Click -= eventHandler;
				this._btn0 = value;
				if (this._btn0 != null)
					this._btn0.Click += eventHandler;
			}
		}

		/// <summary>
		/// The history list and its label take no events, so these setters just store the field.
		/// </summary>
		internal virtual System.Windows.Forms.ListBox ListBox1
		{
			get
			{
				return this._ListBox1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._ListBox1 = value;
			}
		}

		internal virtual System.Windows.Forms.Label Label1
		{
			get
			{
				return this._Label1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Label1 = value;
			}
		}

		internal virtual System.Windows.Forms.Button btnquit
		{
			get
			{
				return this._btnquit;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btnquit_Click);
				if (this._btnquit != null)
					this._btnquit.Click -= eventHandler;
				this._btnquit = value;
				if (this._btnquit != null)
					this._btnquit.Click += eventHandler;
			}
		}

		internal virtual System.Windows.Forms.Button btnhelp
		{
			get
			{
				return this._btnhelp;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = new EventHandler(this.btnhelp_Click);
				if (this._btnhelp != null)
					this._btnhelp.Click -= eventHandler;
				this._btnhelp = value;
				if (this._btnhelp != null)
					this._btnhelp.Click += eventHandler;
			}
		}

		/// <summary>
		/// Toggles on the button caption, which is the only record-state flag. "Record" opens a new
		/// waveaudio device under the alias recsound and starts recording. "Stop" saves and closes
		/// it. Any other caption does nothing.
		/// </summary>
		private void startrecord()
		{
			if (this.btnmake.Text == "Record")
			{
				string lpstrCommand = "open new Type waveaudio Alias recsound";
				string empty = string.Empty;
				Form1.mciSendString(ref lpstrCommand, ref empty, 0, 0);
				lpstrCommand = "record recsound";
				empty = "";
				Form1.mciSendString(ref lpstrCommand, ref empty, 0, 0);
				this.btnmake.Text = "Stop";
			}
			else
			{
				if (this.btnmake.Text != "Stop")
					return;
				// Save must come before close. Closing releases the recsound alias, after which
				// there is nothing to save.
				this.Saverecord();
				this.Stoprecord();
				this.btnmake.Text = "Record";
				// Clearing the number after saving means the next digits start a fresh number.
				this.txtphonenumber.Text = "";
			}
		}

		/// <summary>
		/// Closes the MCI device opened by startrecord and drops its alias.
		/// </summary>
		private void Stoprecord()
		{
			string lpstrCommand = "close recsound";
			string empty = string.Empty;
			Form1.mciSendString(ref lpstrCommand, ref empty, 0, 0);
		}

		/// <summary>
		/// Names the file after the dialled digits. For example, 123 is saved as c:\phone\123.wav,
		/// the same path btnring_Click checks and playrecord plays.
		/// </summary>
		private void Saverecord()
		{
			string lpstrCommand = "save recsound c:\\phone\\" + this.txtphonenumber.Text + ".wav";
			string empty = string.Empty;
			Form1.mciSendString(ref lpstrCommand, ref empty, 0, 0);
		}

		/// <summary>
		/// Background mode returns at once, so the caller carries on while the recording plays.
		/// </summary>
		private void playrecord()
		{
			MyProject.Computer.Audio.Play("c:\\phone\\" + this.txtphonenumber.Text + ".wav", AudioPlayMode.Background);
		}

		private void btnmake_Click(object sender, EventArgs e)
		{
			this.startrecord();
		}

		private void btnstop_Click(object sender, EventArgs e)
		{
		}

		/// <summary>
		/// Disables the whole form while rings play synchronously on the UI thread. The number goes
		/// into the history list before the file check, so unanswered calls are listed too.
		/// </summary>
		private void btnring_Click(object sender, EventArgs e)
		{
			this.Enabled = false;
			// The upper bound of Next is exclusive, so a recorded number rings 2 to 5 times.
			this.rings = this.ranum.Next(2, 6);
			this.ListBox1.Items.Add(this.txtphonenumber.Text);
			if (System.IO.File.Exists("c:\\phone\\" + this.txtphonenumber.Text + ".wav"))
			{
				while (this.rings > 0)
				{
					MyProject.Computer.Audio.Play(Resources.phone_ring, AudioPlayMode.WaitToComplete);
					this.rings = this.rings - 1;
				}
				this.playrecord();
				// This runs only after a successful call, so redial only offers numbers that have
				// a recording. The digits are kept as dialled, leading zeros included.
				this.lastnumber = this.txtphonenumber.Text;
				this.txtphonenumber.Text = "";
			}
			else
			{
				// A number with no saved recording always rings 6 times, then plays the
				// failed-connection sound.
				this.rings = 6;
				while (this.rings > 0)
				{
					MyProject.Computer.Audio.Play(Resources.phone_ring, AudioPlayMode.WaitToComplete);
					this.rings = this.rings - 1;
				}
				MyProject.Computer.Audio.Play(Resources.failedconnection, AudioPlayMode.WaitToComplete);
				this.txtphonenumber.Text = "";
			}
			// Re-enabled only after every synchronous sound has finished. The answered recording
			// may still be playing in the background.
			this.Enabled = true;
		}

		/// <summary>
		/// Each digit key appends one character, then plays the key sound to completion before the
		/// handler returns. All ten digit handlers share this pattern.
		/// </summary>
		private void btn1_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "1";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		private void btn2_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "2";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		private void btn3_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "3";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		private void btn4_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "4";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		private void btn5_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "5";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		private void btn6_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "6";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		private void btn7_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "7";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		private void btn8_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "8";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		private void btn9_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "9";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		private void btn0_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.txtphonenumber.Text + "0";
			MyProject.Computer.Audio.Play(Resources.phone_button_press, AudioPlayMode.WaitToComplete);
		}

		/// <summary>
		/// Clears the display only. lastnumber and the call history are left as they are.
		/// </summary>
		private void btnc_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = "";
		}

		/// <summary>
		/// Overwrites whatever is typed with the stored number rather than appending to it.
		/// </summary>
		private void btnredial_Click(object sender, EventArgs e)
		{
			this.txtphonenumber.Text = this.lastnumber;
		}

		/// <summary>
		/// Creating C:\phone at load gives Saverecord a folder to write into.
		/// </summary>
		private void Form1_Load(object sender, EventArgs e)
		{
			MyProject.Computer.FileSystem.CreateDirectory("C:\\phone");
		}

		/// <summary>
		/// The form has no control box, so this button and the Help button are the only exits
		/// offered in the window itself.
		/// </summary>
		private void btnquit_Click(object sender, EventArgs e)
		{
			this.Close();
		}

		private void btnhelp_Click(object sender, EventArgs e)
		{
			// Show is non-modal, so the phone stays usable while the about box is open.
			MyProject.Forms.AboutBox1.Show();
		}
	}
}
