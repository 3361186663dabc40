/*
 * Declares standard-call entry points into TUSB0224ADM.DLL. Each one names its device by a
 * serial-number string and returns a UInt32 status code. GetErrMessage turns such a code into a
 * Japanese message. Results other than the status code come back through out, ref or [Out] array
 * parameters.
 */
using System;
using System.Runtime.InteropServices;

// DLLのロード対象
class TUSB0224ADM
{
    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Connect(string SerialNumber);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_DisConnect(string SerialNumber);

    /// <summary>
    /// The caller allocates Offset and Lsbv, because the marshaler does not create them. [Out]
    /// makes the marshaler copy what the native side writes back into these arrays after the call.
    /// </summary>
    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Calib_Val(string SerialNumber, byte Ch, [Out] Int32[] Offset, [Out] double[] Lsbv);

    /// <summary>
    /// The read value arrives through the out byte. It is only meaningful when the returned code is
    /// 0.
    /// </summary>
    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Dio_In(string SerialNumber, out byte InData);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Dio_Out(string SerialNumber, byte OutData);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_SyncMode(string SerialNumber, byte Mode);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_SyncAdj(string SerialNumber, byte Com);

    /// <summary>
    /// Data is caller-allocated and filled on return through [Out]. Its required length is set by
    /// the native side, not checked here.
    /// </summary>
    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Ad_Sample(string SerialNumber, [Out] Int32[] Data);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Ad_IntClock(string SerialNumber, byte Sel, UInt32 ClkDiv, byte Filter);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Ad_Input(string SerialNumber, byte Ch, byte Sens, byte Couple, byte Gain);

    /// <summary>
    /// This mirrors Ad_Input's parameters as out bytes. It reads back the channel's settings
    /// instead of writing them.
    /// </summary>
    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Ad_InputChk(string SerialNumber, byte Ch, out byte Sens, out byte Couple, out byte Gain);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Smpl_TrgLevel(string SerialNumber, byte Select, byte AinSel, Int32 Level1, Int32 Level2);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Smpl_Start(string SerialNumber, UInt32 PreTrgLen, byte SampleChSel);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Smpl_Stop(string SerialNumber);

    /// <summary>
    /// Both Status and DataLen are written by the native call, so their prior values are ignored.
    /// </summary>
    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Smpl_Status(string SerialNumber, byte Ch, out byte Status, out UInt32 DataLen);

    /// <summary>
    /// DataLen is ref, so it is marshaled in both directions. The caller passes a length in, and
    /// the native side can write a different value back.
    /// </summary>
    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Smpl_Data(string SerialNumber, byte Ch, [Out] Int32[] Data, ref UInt32 DataLen);

    [DllImport("TUSB0224ADM.DLL", CallingConvention = CallingConvention.StdCall)]
    public static extern UInt32 TUSB0224ADM_Smpl_SoftTrigger(string SerialNumber);

    // エラー内容を返します
    public static string GetErrMessage(UInt32 retcode)
    {
        // Codes 0 through 8 each have their own message. Any other value, such as 42, falls to the
        // default unknown-error text.
        switch (retcode)
        {
            // 0 is the success code, so callers can test the return value against 0 before using
            // any outputs.
            case 0:
                return "正常終了しました";
            case 1:
                return "引数が不正です";
            case 2:
                return "接続されていません";
            case 3:
                return "接続されている台数が多すぎます";
            case 4:
                return "デバイスがみつかりません";
            case 5:
                return "デバイスは接続されていません";
            case 6:
                return "USB通信エラーです";
            case 7:
                return "デバイスは接続されています";
            case 8:
                return "サンプリング動作中です";
            default:
                return "不明なエラーです";
        }

    }
}
