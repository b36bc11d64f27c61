using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic.ApplicationServices;

namespace phone_world
{
	/// <summary>
	/// The About box that Help opens: the program's product name, version and copyright, read from
	/// its assembly's information, and an OK button that closes it.
	/// </summary>
	public class AboutBox1 : Form
	{
		internal Label LabelProductName;
		internal Label LabelVersion;
		internal Label LabelCopyright;
		internal Button OKButton;

		public AboutBox1()
		{
			AssemblyInfo info = new AssemblyInfo(typeof(AboutBox1).Assembly);
			this.LabelProductName = new Label { Text = info.ProductName, Location = new Point(12, 12), AutoSize = true };
			this.LabelVersion = new Label { Text = "Version " + info.Version.ToString(), Location = new Point(12, 36), AutoSize = true };
			this.LabelCopyright = new Label { Text = info.Copyright, Location = new Point(12, 60), AutoSize = true };
			this.OKButton = new Button { Text = "OK", Location = new Point(147, 90), Size = new Size(75, 23) };
			this.OKButton.Click += new EventHandler(this.OKButton_Click);
			this.ClientSize = new Size(234, 125);
			this.Controls.AddRange(new Control[] { this.LabelProductName, this.LabelVersion, this.LabelCopyright, this.OKButton });
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.Text = "About " + info.Title;
		}

		private void OKButton_Click(object sender, EventArgs e)
		{
			this.Close();
		}
	}
}
