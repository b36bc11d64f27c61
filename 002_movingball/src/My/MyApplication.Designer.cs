// What Visual Basic's compiler and designers make for a WindowsForms program's My namespace,
// written in C#: the application that starts Form1, the My.Application and My.Settings accessors.
namespace moving_ball.My
{
	internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
	{
		public MyApplication() : base(global::Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
		{
			this.IsSingleInstance = false;
			this.EnableVisualStyles = true;
			this.SaveMySettingsOnExit = true;
			this.ShutdownStyle = global::Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses;
		}

		protected override void OnCreateMainForm()
		{
			this.MainForm = new global::moving_ball.Form1();
		}

		[global::System.STAThread]
		internal static void Main(string[] args)
		{
			MyProject.Application.Run(args);
		}
	}

	internal static class MyProject
	{
		private static readonly MyApplication application = new MyApplication();

		internal static MyApplication Application
		{
			get { return application; }
		}
	}

	internal static class MySettingsProperty
	{
		internal static MySettings Settings
		{
			get { return MySettings.Default; }
		}
	}
}
