using System.Runtime.InteropServices;

namespace MPL
{
	/// <summary>
	/// kernel32 event calls of FormMplInt's event demo, with the uint handles that it keeps.
	/// </summary>
	public static class WIN32
	{
		[DllImport("kernel32")]
		public static extern uint CreateEvent(uint lpEventAttributes, bool bManualReset, bool bInitialState, string lpName);
		[DllImport("kernel32")]
		public static extern uint WaitForSingleObject(uint hHandle, uint dwMilliseconds);
		[DllImport("kernel32")]
		public static extern bool CloseHandle(uint hObject);
	}
}
