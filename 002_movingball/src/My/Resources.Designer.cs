// The strongly typed resource class that Visual Basic's designer makes for My.Resources.
namespace moving_ball.My.Resources
{
	internal static class Resources
	{
		private static global::System.Resources.ResourceManager resourceMan;

		internal static global::System.Resources.ResourceManager ResourceManager
		{
			get
			{
				if (resourceMan == null)
					resourceMan = new global::System.Resources.ResourceManager("moving_ball.My.Resources", typeof(Resources).Assembly);
				return resourceMan;
			}
		}

		internal static global::System.Drawing.Bitmap dig_dr0
		{
			get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("dig_dr0"); }
		}

		internal static global::System.Drawing.Bitmap dig_l0
		{
			get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("dig_l0"); }
		}

		internal static global::System.Drawing.Bitmap dig_r0
		{
			get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("dig_r0"); }
		}

		internal static global::System.Drawing.Bitmap fly_r0
		{
			get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("fly_r0"); }
		}
	}
}
