/*
 * Defines the value types passed between this program and a native board library through platform
 * invoke. The layouts are sequential, so fields are marshalled in declaration order with default
 * alignment, and reordering or retyping any field changes the byte layout the native side reads.
 * Fixed-size ushort arrays are marshalled inline as ByValArray blocks of SizeConst elements.
 * Structs with array members get a constructor taking an unused ushort that allocates each array
 * at its marshalled length; the unit status and command structs nest the per-axis and port structs
 * and call those constructors.
 */
using System.Runtime.InteropServices;

namespace WELDAREX
{
	/// <summary>
	/// 戻り値構造体
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_RESULT
	{
		/// <summary>戻り値[4]: [1] はエラーコード</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] MC07_Result;
		/// <summary>
		/// Takes an ignored argument because a struct constructor needs a parameter here;
		/// default(MC07_S_RESULT) leaves MC07_Result null, so use this constructor before reading
		/// elements.
		/// </summary>
		public MC07_S_RESULT(ushort dummy)
		{
			// Allocates exactly SizeConst elements so the managed length matches the 4-ushort
			// (8-byte) inline block.
			MC07_Result = new ushort[4];
		}
	}

	/// <summary>
	/// スレーブボード情報構造体
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_SLAVE_INFO
	{
		/// <summary>スレーブボード種類[15]</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 15)]
		public ushort[] SlaveType;
		/// <summary>汎用アナログボード[60]</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 60)]
		public ushort[] GExuType;
		/// <summary>
		/// Allocates both arrays at their SizeConst lengths; together they marshal as 75 ushorts,
		/// 150 bytes, with SlaveType first.
		/// </summary>
		public MC07_S_SLAVE_INFO(ushort dummy)
		{
			SlaveType = new ushort[15];
			GExuType = new ushort[60];
		}
	}

	/// <summary>
	/// 入力ポート状態
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_IN_PORT
	{
		/// <summary>基本ボード入出力ポート</summary>
		public ushort Gpin;
		/// <summary>基本ボード入力ポート</summary>
		public ushort Gp0in;
		/// <summary>基本ボード出力ポート</summary>
		public ushort Gp1in;
		/// <summary>拡張ボード入力ポート 0</summary>
		public ushort Exp0in;
		/// <summary>拡張ボード入力ポート 1</summary>
		public ushort Exp1in;
		/// <summary>拡張ボードコントロールポート 0</summary>
		public ushort Ctlp0in;
		/// <summary>汎用拡張ボード入力 0-3ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu0in;
		/// <summary>汎用拡張ボード入力 4-7ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu1in;
		/// <summary>汎用拡張ボード入力 8-11ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu2in;
		/// <summary>汎用拡張ボード入力 12-15ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu3in;
		/// <summary>汎用拡張ボード出力 0-3ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu0out;
		/// <summary>汎用拡張ボード出力 4-7ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu1out;
		/// <summary>汎用拡張ボード出力 8-11ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu2out;
		/// <summary>汎用拡張ボード出力 12-15ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu3out;
		/// <summary>クロス制御拡張ボード入力 0-3ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExpin;
		/// <summary>クロス制御拡張ボード出力 0-3ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExpout;
		/// <summary>
		/// Builds an instance whose ten inline arrays are non-null and sized to SizeConst, giving 6
		/// scalar ushorts plus 10 × 4 ushorts = 46 ushorts, 92 bytes.
		/// </summary>
		public MC07_S_IN_PORT(ushort dummy)
		{
			// A struct constructor must assign every field before returning, so the scalars are
			// zeroed explicitly even though the arrays follow.
			Gpin = Gp0in = Gp1in = Exp0in = Exp1in = Ctlp0in = 0;
			// Each array gets exactly 4 elements to match its SizeConst; the order of these blocks
			// in memory follows field declaration order, not the order of these assignments.
			GExu0in = new ushort[4];
			GExu1in = new ushort[4];
			GExu2in = new ushort[4];
			GExu3in = new ushort[4];
			GExu0out = new ushort[4];
			GExu1out = new ushort[4];
			GExu2out = new ushort[4];
			GExu3out = new ushort[4];
			GExpin = new ushort[4];
			GExpout = new ushort[4];
		}
	}

	/// <summary>
	/// 出力ポート状態
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_OUT_PORT
	{
		/// <summary>基本ボード入出力ポート</summary>
		public ushort Gpout;
		/// <summary>基本ボード入力ポート</summary>
		public ushort Gp0out;
		/// <summary>基本ボード出力ポート</summary>
		public ushort Gp1out;
		/// <summary>拡張ボード出力ポート 0</summary>
		public ushort Exp0out;
		/// <summary>拡張ボード出力ポート 1</summary>
		public ushort Exp1out;
		/// <summary>拡張ボードコントロールポート 0</summary>
		public ushort Ctlp0out;
		/// <summary>汎用拡張ボード出力 0-3ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu0out;
		/// <summary>汎用拡張ボード出力 4-7ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu1out;
		/// <summary>汎用拡張ボード出力 8-11ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu2out;
		/// <summary>汎用拡張ボード出力 12-15ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExu3out;
		/// <summary>クロス制御拡張ボード出力 0-3ch</summary>
		[MarshalAs(UnmanagedType.ByValArray, SizeConst = 4)]
		public ushort[] GExpout;
		/// <summary>
		/// Same pattern as the input-port constructor, but with five arrays: 6 ushorts plus 5 × 4
		/// ushorts = 26 ushorts, 52 bytes.
		/// </summary>
		public MC07_S_OUT_PORT(ushort dummy)
		{
			// Zeroes every scalar field so the struct is fully assigned before the arrays are
			// created.
			Gpout = Gp0out = Gp1out = Exp0out = Exp1out = Ctlp0out = 0;
			GExu0out = new ushort[4];
			GExu1out = new ushort[4];
			GExu2out = new ushort[4];
			GExu3out = new ushort[4];
			GExpout = new ushort[4];
		}
	}

	/// <summary>
	/// ユニット状態構造体
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_UNIT_STATUS
	{
		/// <summary>X軸ステータス</summary>
		public MC07_S_STATUS_DATA X;
		/// <summary>Y軸ステータス</summary>
		public MC07_S_STATUS_DATA Y;
		/// <summary>Z軸ステータス</summary>
		public MC07_S_STATUS_DATA Z;
		/// <summary>A軸ステータス</summary>
		public MC07_S_STATUS_DATA A;
		/// <summary>入力ポート状態</summary>
		public MC07_S_IN_PORT InPort;
		/// <summary>
		/// Assigning this from the parameterless form zeroes the four axis fields and satisfies
		/// definite assignment in one step; InPort is then replaced because its default copy would
		/// hold null arrays.
		/// </summary>
		public MC07_S_UNIT_STATUS(ushort dummy)
		{
			// With default alignment, each MC07_S_STATUS_DATA takes 8 bytes, so the axes fill
			// offsets 0 to 31 and InPort starts at offset 32, giving 124 bytes in all.
			this = new MC07_S_UNIT_STATUS();
			InPort = new MC07_S_IN_PORT(0);
		}
	}

	/// <summary>
	/// ユニット状態構造体
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_UNIT_STATUS_6
	{
		/// <summary>X軸ステータス</summary>
		public MC07_S_STATUS_DATA X;
		/// <summary>Y軸ステータス</summary>
		public MC07_S_STATUS_DATA Y;
		/// <summary>Z軸ステータス</summary>
		public MC07_S_STATUS_DATA Z;
		/// <summary>A軸ステータス</summary>
		public MC07_S_STATUS_DATA A;
		/// <summary>B軸ステータス</summary>
		public MC07_S_STATUS_DATA B;
		/// <summary>C軸ステータス</summary>
		public MC07_S_STATUS_DATA C;
		/// <summary>入力ポート状態</summary>
		public MC07_S_IN_PORT InPort;
		/// <summary>
		/// Six-axis variant of the unit status; the axes take 6 × 8 = 48 bytes before the 92-byte
		/// InPort, so the total is 140 bytes.
		/// </summary>
		public MC07_S_UNIT_STATUS_6(ushort dummy)
		{
			this = new MC07_S_UNIT_STATUS_6();
			InPort = new MC07_S_IN_PORT(0);
		}
	}

	/// <summary>
	/// ユニットコマンド構造体
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_UNIT_COMMAND
	{
		/// <summary>X軸コマンド</summary>
		public MC07_S_COMMAND_DATA X;
		/// <summary>Y軸コマンド</summary>
		public MC07_S_COMMAND_DATA Y;
		/// <summary>Z軸コマンド</summary>
		public MC07_S_COMMAND_DATA Z;
		/// <summary>A軸コマンド</summary>
		public MC07_S_COMMAND_DATA A;
		/// <summary>出力ポート状態</summary>
		public MC07_S_OUT_PORT OutPort;
		/// <summary>
		/// Zeroes the four command axes, then replaces OutPort with one whose arrays are allocated;
		/// 4 × 8 bytes of commands plus the 52-byte port gives 84 bytes.
		/// </summary>
		public MC07_S_UNIT_COMMAND(ushort dummy)
		{
			this = new MC07_S_UNIT_COMMAND();
			OutPort = new MC07_S_OUT_PORT(0);
		}
	}

	/// <summary>
	/// 軸ステータス構造体（McmGetStatus）
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_AXIS_MCM_STATUS
	{
		/// <summary>
		/// Two ushorts followed by a uint need no padding, so each axis entry is 8 bytes: Status at
		/// 0, NopData at 2, Data at 4.
		/// </summary>
		public ushort Status;
		public ushort NopData;
		public uint Data;
	};

	/// <summary>
	/// ユニットステータス構造体（McmGetStatus）
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_UNIT_MCM_STATUS
	{
		/// <summary>
		/// Offsets: the two status words at 0 and 2, the four 8-byte axis entries at 4 through 35,
		/// then the four port ushorts at 36 to 43, for 44 bytes.
		/// </summary>
		public ushort McmStatus1;
		public ushort McmStatus2;
		public MC07_S_AXIS_MCM_STATUS X;
		public MC07_S_AXIS_MCM_STATUS Y;
		public MC07_S_AXIS_MCM_STATUS Z;
		public MC07_S_AXIS_MCM_STATUS A;
		public ushort Gpin;
		public ushort Ctlp0in;
		public ushort Exp0in;
		public ushort Exp1in;
	};

	/// <summary>
	/// 軸指令構造体（McmGetStatus）
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_AXIS_MCM_SPEC
	{
		public ushort Spec;
	};

	/// <summary>
	/// ユニット指令構造体（McmGetStatus）
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_UNIT_MCM_SPEC
	{
		public MC07_S_AXIS_MCM_SPEC X;
		public MC07_S_AXIS_MCM_SPEC Y;
		public MC07_S_AXIS_MCM_SPEC Z;
		public MC07_S_AXIS_MCM_SPEC A;
	};

	/// <summary>
	/// ステータス構造体（動作停止要因）
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_AXIS_MCM_ERROR_STATUS
	{
		/// <summary>
		/// Four ushorts make 8 bytes per axis with no padding, so the four-axis unit struct below
		/// is 32 bytes.
		/// </summary>
		public ushort ErrorCode;
		public ushort MccErrorStatus;
		public ushort MccErrorStatusMask;
		public ushort OriginErrorStatus;
	};

	/// <summary>
	/// ユニットステータス構造体（動作停止要因）
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_UNIT_MCM_ERROR_STATUS
	{
		public MC07_S_AXIS_MCM_ERROR_STATUS X;
		public MC07_S_AXIS_MCM_ERROR_STATUS Y;
		public MC07_S_AXIS_MCM_ERROR_STATUS Z;
		public MC07_S_AXIS_MCM_ERROR_STATUS A;
	};

	/// <summary>
	/// スタートデータ構造体(McmGetInfo)
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_AXIS_MCM_START_DATA
	{
		/// <summary>
		/// A single uint per axis, so the four-axis start-data struct is 16 bytes with X at offset
		/// 0.
		/// </summary>
		public uint Address;
	};

	/// <summary>
	/// 情報構造体(McmGetInfo)
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_AXIS_MCM_INFO
	{
		public uint Address;
	};

	/// <summary>
	/// ユニットスタートデータ構造体(McmGetInfo)
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_UNIT_MCM_START_DATA
	{
		public MC07_S_AXIS_MCM_START_DATA X;
		public MC07_S_AXIS_MCM_START_DATA Y;
		public MC07_S_AXIS_MCM_START_DATA Z;
		public MC07_S_AXIS_MCM_START_DATA A;
	};

	/// <summary>
	/// ユニット情報構造体(McmGetInfo)
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_UNIT_MCM_INFO
	{
		/// <summary>
		/// The uint inside each axis entry aligns to 4, so 2 padding bytes follow SheetNo and X
		/// begins at offset 4, making the struct 20 bytes.
		/// </summary>
		public ushort SheetNo;
		public MC07_S_AXIS_MCM_INFO X;
		public MC07_S_AXIS_MCM_INFO Y;
		public MC07_S_AXIS_MCM_INFO Z;
		public MC07_S_AXIS_MCM_INFO A;
	};

	/// <summary>
	/// レジスタデータ
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_COMMAND_DATA
	{
		/// <summary>
		/// Data is aligned to a 4-byte boundary, so 2 padding bytes follow Command: Command at 0,
		/// Data at 4, size 8.
		/// </summary>
		public ushort Command;
		public uint Data;
	}

	/// <summary>
	/// ステータスデータ
	/// </summary>
	[StructLayout(LayoutKind.Sequential)]
	public struct MC07_S_STATUS_DATA
	{
		/// <summary>
		/// Same shape as the command data: Status1 at 0, 2 padding bytes, Data at 4, 8 bytes per
		/// axis.
		/// </summary>
		public ushort Status1;

		public uint Data;
	};
}
