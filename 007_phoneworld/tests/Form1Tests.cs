/*
 * Each test opens a new Form1 in its own temporary working folder and drives it by clicking its
 * buttons in code. Dial presses one digit button per character, and Record dials, starts
 * recording, waits and stops, leaving a WAV file under the number. The tests check the display,
 * the saved file's header, the call list and redial number, the About box and quitting; Dispose
 * closes the form and removes the folder.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace phone_world.Tests
{
	// Runs each test in a fresh working folder: under Mono the program's c:\phone paths are names there.
	public class Form1Tests : IDisposable
	{
		private readonly string previousFolder = Environment.CurrentDirectory;
		/// <summary>
		/// FullName is absolute, so Dispose can still delete the folder after the working directory
		/// has been switched back.
		/// </summary>
		private readonly string folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName;
		private readonly Form1 form;

		public Form1Tests()
		{
			// Set before Form1 is built, since the recordings folder is expected to exist as soon
			// as the form is shown.
			Environment.CurrentDirectory = this.folder;
			this.form = new Form1();
			this.form.Show();
			Application.DoEvents();
		}

		public void Dispose()
		{
			this.form.Dispose();
			Environment.CurrentDirectory = this.previousFolder;
			Directory.Delete(this.folder, true);
		}

		private void Dial(string number)
		{
			// Buttons are found by the name "btn" plus the digit; a character with no such button
			// gives null and the click throws, while an empty number clicks nothing.
			foreach (char digit in number)
				((Button)this.form.Controls["btn" + digit]).PerformClick();
		}

		private void Record(string number)
		{
			this.Dial(number);
			this.form.btnmake.PerformClick();
			Thread.Sleep(200);
			this.form.btnmake.PerformClick();
		}

		[Fact]
		public void Start_CreatesTheRecordingsFolder()
		{
			Assert.True(Directory.Exists("C:\\phone"));
			Assert.Equal("Phone simulator - 0.4 - by pelvorio", this.form.Text);
		}

		[Fact]
		public void Dial_DigitsAddToTheDisplay_CClearsIt()
		{
			this.Dial("1234567890");
			Assert.Equal("1234567890", this.form.txtphonenumber.Text);
			this.form.btnc.PerformClick();
			Assert.Equal("", this.form.txtphonenumber.Text);
		}

		[Fact]
		public void Record_StopSavesTheRecordingUnderTheNumber()
		{
			this.Dial("123");
			this.form.btnmake.PerformClick();
			Assert.Equal("Stop", this.form.btnmake.Text);
			Thread.Sleep(200);
			this.form.btnmake.PerformClick();
			Assert.Equal("Record", this.form.btnmake.Text);
			Assert.Equal("", this.form.txtphonenumber.Text);
			byte[] wav = File.ReadAllBytes("c:\\phone\\123.wav");
			Assert.Equal("RIFF", System.Text.Encoding.ASCII.GetString(wav, 0, 4));
			Assert.Equal("WAVE", System.Text.Encoding.ASCII.GetString(wav, 8, 4));
			// In the canonical 44-byte WAV header, bytes 40 to 43 hold the data size; for about
			// 200 ms of recording it must lie between 11025 / 10 = 1102 and 11025 * 5 = 55125
			// bytes.
			Assert.InRange(BitConverter.ToInt32(wav, 40), 11025 / 10, 11025 * 5);
		}

		[Fact]
		public void Call_ANumberWithARecordingBecomesTheRedialNumber()
		{
			this.Record("123");
			this.Dial("123");
			var enabled = new List<bool>();
			this.form.EnabledChanged += (sender, e) => enabled.Add(this.form.Enabled);
			this.form.btnring.PerformClick();
			// The form is expected to be disabled during the call and enabled again when it ends.
			Assert.Equal(new[] { false, true }, enabled);
			Assert.Equal(new object[] { "123" }, this.form.ListBox1.Items.Cast<object>());
			Assert.Equal("", this.form.txtphonenumber.Text);
			this.form.btnredial.PerformClick();
			Assert.Equal("123", this.form.txtphonenumber.Text);
		}

		[Fact]
		public void Redial_GivesBackALongNumberWithItsLeadingZero()
		{
			this.Record("0123456789");
			this.Dial("0123456789");
			this.form.btnring.PerformClick();
			Assert.True(this.form.Enabled);
			this.form.btnredial.PerformClick();
			Assert.Equal("0123456789", this.form.txtphonenumber.Text);
		}

		[Fact]
		public void Redial_ShowsZeroBeforeAnyCall()
		{
			// With no call made yet, the redial number is expected to be 0.
			this.form.btnredial.PerformClick();
			Assert.Equal("0", this.form.txtphonenumber.Text);
		}

		[Fact]
		public void Call_AnUnknownNumberIsListedButLeavesTheRedialNumber()
		{
			this.Record("123");
			this.Dial("123");
			this.form.btnring.PerformClick();
			this.Dial("9");
			this.form.btnring.PerformClick();
			Assert.Equal(new object[] { "123", "9" }, this.form.ListBox1.Items.Cast<object>());
			Assert.Equal("", this.form.txtphonenumber.Text);
			Assert.True(this.form.Enabled);
			this.form.btnredial.PerformClick();
			Assert.Equal("123", this.form.txtphonenumber.Text);
		}

		[Fact]
		public void Record_StopWithAnEmptyDisplaySavesDotWav()
		{
			this.Record("");
			Assert.True(File.Exists("c:\\phone\\.wav"));
		}

		[Fact]
		public void Help_OpensTheAboutBox_OkClosesIt()
		{
			this.form.btnhelp.PerformClick();
			AboutBox1 about = My.MyProject.Forms.AboutBox1;
			Assert.True(about.Visible);
			Assert.Equal("Phone simulator", about.LabelProductName.Text);
			Assert.Equal("Version 0.4.0.0", about.LabelVersion.Text);
			Assert.True(this.form.Enabled);
			about.OKButton.PerformClick();
			Assert.True(about.IsDisposed);
			// Closing disposed the box, so the default-instance getter builds a new one.
			Assert.NotSame(about, My.MyProject.Forms.AboutBox1);
		}

		[Fact]
		public void Quit_ClosesTheWindow()
		{
			this.form.btnquit.PerformClick();
			Assert.True(this.form.IsDisposed);
		}
	}
}
