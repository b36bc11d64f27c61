// The strongly typed resource class that Visual Basic's designer makes for My.Resources.
namespace phone_world.My.Resources
{
	internal static class Resources
	{
		private static global::System.Resources.ResourceManager resourceMan;

		internal static global::System.Resources.ResourceManager ResourceManager
		{
			get
			{
				if (resourceMan == null)
					resourceMan = new global::System.Resources.ResourceManager("phone_world.My.Resources", typeof(Resources).Assembly);
				return resourceMan;
			}
		}

		internal static global::System.IO.UnmanagedMemoryStream failedconnection
		{
			get { return ResourceManager.GetStream("failedconnection"); }
		}

		internal static global::System.IO.UnmanagedMemoryStream phone_button_press
		{
			get { return ResourceManager.GetStream("phone_button_press"); }
		}

		internal static global::System.IO.UnmanagedMemoryStream phone_ring
		{
			get { return ResourceManager.GetStream("phone_ring"); }
		}
	}
}
