// What Visual Basic's compiler and designers make for a WindowsForms program's My namespace,
// written in C#: the application that starts Form1, My.Computer and My.Forms.
using Microsoft.VisualBasic.ApplicationServices;
using Microsoft.VisualBasic.Devices;

namespace phone_world.My
{
	internal class MyApplication : WindowsFormsApplicationBase
	{
		public MyApplication() : base(AuthenticationMode.Windows)
		{
			this.IsSingleInstance = false;
			this.EnableVisualStyles = true;
			this.SaveMySettingsOnExit = true;
			this.ShutdownStyle = ShutdownMode.AfterMainFormCloses;
		}

		protected override void OnCreateMainForm()
		{
			this.MainForm = new global::phone_world.Form1();
		}

		[global::System.STAThread]
		internal static void Main(string[] args)
		{
			new MyApplication().Run(args);
		}
	}

	internal static class MyProject
	{
		private static readonly Computer computer = new Computer();
		private static readonly MyForms forms = new MyForms();

		internal static Computer Computer
		{
			get { return computer; }
		}

		internal static MyForms Forms
		{
			get { return forms; }
		}

		internal sealed class MyForms
		{
			private AboutBox1 aboutBox1;

			// The default instance: a new one once the last was closed.
			internal AboutBox1 AboutBox1
			{
				get
				{
					if (this.aboutBox1 == null || this.aboutBox1.IsDisposed)
						this.aboutBox1 = new AboutBox1();
					return this.aboutBox1;
				}
			}
		}
	}
}
