/*
 * Declares P/Invoke entry points into Mc07A.dll for opening an axis or an I/O port, driving and
 * reading status, origin search, and interrupt notification by callback or by Win32 event. Device
 * calls take the uint handle written by BOpen, and port calls take the one written by BPortOpen;
 * every call passes an MC07_S_RESULT by reference. Most calls return bool, and the tests expect
 * false once the handle has been closed. The usual order is open, use, then BClose or BPortClose
 * on the same handle.
 */
using System.Runtime.InteropServices;

namespace WELDAREX
{
	/// <summary>
	/// Mc07A.dll の関数宣言。各関数は入口点 MC07_ + 関数名に結び付く。
	/// </summary>
	public static class MC07
	{
		/// <summary>
		/// Every DllImport below names this library, and EntryPoint maps each short C# name to its
		/// MC07_-prefixed export; for example, BOpen binds to MC07_BOpen.
		/// </summary>
		const string DLL = "Mc07A.dll";

		/// <summary>割り込みコールバック関数</summary>
		public delegate void PLPMC07CALLBACK(int Status, int UserData);

		/// <summary>
		/// BoardNo and Axis select one axis, and hDev receives the handle that every later device
		/// call must pass.
		/// </summary>
		[DllImport(DLL, EntryPoint = "MC07_BOpen")]
		public static extern bool BOpen(ushort BoardNo, ushort Axis, ref uint hDev, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_BClose")]
		public static extern bool BClose(uint hDev, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_ClrError")]
		public static extern bool ClrError(uint hDev, ref MC07_S_RESULT psResult);
		/// <summary>
		/// ref uint is marshalled as a pointer, so the library can both read and write pData.
		/// </summary>
		[DllImport(DLL, EntryPoint = "MC07_LWDrive")]
		public static extern bool LWDrive(uint hDev, ushort Cmd, ref uint pData, ref MC07_S_RESULT psResult);
		/// <summary>
		/// One call carries separate write and read buffers, so data goes out and comes back in a
		/// single exchange.
		/// </summary>
		[DllImport(DLL, EntryPoint = "MC07_LWRDrive")]
		public static extern bool LWRDrive(uint hDev, ushort Cmd, ref uint pWriteData, ref uint pReadData, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_BWDriveCommand")]
		public static extern bool BWDriveCommand(uint hDev, ref ushort pCmd, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_BRStatus1")]
		public static extern bool BRStatus1(uint hDev, ref ushort pStatus, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_BWaitDriveCommand")]
		public static extern bool BWaitDriveCommand(uint hDev, ushort WaitTime, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_Org")]
		public static extern bool Org(uint hDev, ushort OrgType, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_ReadOrgStatus")]
		public static extern bool ReadOrgStatus(uint hDev, ref ushort pStatus, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_SetOrgSpec")]
		public static extern bool SetOrgSpec(uint hDev, ushort Spec, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_SetOrgMarginPulse")]
		public static extern bool SetOrgMarginPulse(uint hDev, uint MarginPulse, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_BPortOpen")]
		public static extern bool BPortOpen(ushort BoardNo, ushort IoPort, ref uint phPort, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_BPortClose")]
		public static extern bool BPortClose(uint hPort, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_BPortIn")]
		public static extern bool BPortIn(uint hPort, ref ushort pData, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_BPortOut")]
		public static extern bool BPortOut(uint hPort, ref ushort pData, ref MC07_S_RESULT psResult);
		/// <summary>
		/// The marshaller builds a native thunk for the Func delegate. The caller must keep that
		/// delegate referenced for as long as the callback stays set, or the GC may reclaim it
		/// while native code can still call it.
		/// </summary>
		[DllImport(DLL, EntryPoint = "MC07_SetIntCallBack")]
		public static extern bool SetIntCallBack(uint hDev, uint IntFactor, PLPMC07CALLBACK Func, uint UserData, ref MC07_S_RESULT psResult);
		/// <summary>
		/// hEvent is a Win32 event handle passed as uint, like the other handles in these
		/// declarations.
		/// </summary>
		[DllImport(DLL, EntryPoint = "MC07_SetIntEvent")]
		public static extern bool SetIntEvent(uint hDev, uint IntFactor, uint hEvent, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_ReadIntStatus")]
		public static extern bool ReadIntStatus(uint hDev, uint IntFactor, ref uint pStatus, ref MC07_S_RESULT psResult);
		/// <summary>
		/// OpenDevInt and CloseDevInt take the same hDev, and each open pairs with a close.
		/// </summary>
		[DllImport(DLL, EntryPoint = "MC07_OpenDevInt")]
		public static extern bool OpenDevInt(uint hDev, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_CloseDevInt")]
		public static extern bool CloseDevInt(uint hDev, ref MC07_S_RESULT psResult);
		[DllImport(DLL, EntryPoint = "MC07_ClearIntSet")]
		public static extern bool ClearIntSet(uint hDev, ref MC07_S_RESULT psResult);
		/// <summary>
		/// Signed32 and Unsigned32 convert a 32-bit value between the uint used by the drive calls
		/// and an int.
		/// </summary>
		[DllImport(DLL, EntryPoint = "MC07_Signed32")]
		public static extern int Signed32(uint Data);
		[DllImport(DLL, EntryPoint = "MC07_Unsigned32")]
		public static extern uint Unsigned32(int Data);
	}
}
