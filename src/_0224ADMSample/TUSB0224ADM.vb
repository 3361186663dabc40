' Declares the native entry points of TUSB0224ADM.DLL and turns their numeric results into
' readable messages. Every imported function takes the device serial number as a string to pick
' the unit and returns a UInt32 status code, which GetErrMessage maps to Japanese text. Per the
' existing comments, TUSB0224ADM_Connect is paired with TUSB0224ADM_DisConnect. Other calls can
' return code 2 when the device is not connected. Code 8 comes back while sampling is running.
Imports System.Runtime.InteropServices

Namespace _0224ADMSample
''' <summary>
''' Module members are shared, so callers use these functions directly without creating an instance.
''' For the array parameters marked Out and passed ByVal, the marshaler passes a pointer to the
''' caller's array and copies results back. The caller must therefore allocate each array before the
''' call and make it large enough. In TUSB0224ADM_Smpl_Data, DataLen is In and Out, so the same
''' variable carries a length to the DLL and brings a length back.
''' </summary>
Module TUSB0224ADM

	'デバイスへの接続
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Connect")> _
	Public Function TUSB0224ADM_Connect( _
			ByVal SerialNumber As String) As UInt32
	End Function

	'デバイスの切断,TUSB0224ADM_Connectと対で
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_DisConnect")> _
	Public Function TUSB0224ADM_DisConnect(ByVal SerialNumber As String) As UInt32
	End Function

	'流用時に使用
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Calib_Val")> _
	Public Function TUSB0224ADM_Calib_Val(ByVal SerialNumber As String, ByVal Ch As Byte, _
			<Out()> ByVal Offset As Integer(), <Out()> ByVal Lsbv As Double()) As UInt32
	End Function

	'デジタル入力
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Dio_In")> _
	Public Function TUSB0224ADM_Dio_In(ByVal SerialNumber As String, _
			<Out()> ByRef InData As Byte) As UInt32
	End Function

	'デジタル出力
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Dio_Out")> _
	Public Function TUSB0224ADM_Dio_Out(ByVal SerialNumber As String, _
			ByVal InData As Byte) As UInt32
	End Function

	'マスタースレーブ設定
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_SyncMode")> _
	Public Function TUSB0224ADM_SyncMode(ByVal SerialNumber As String, _
			ByVal Mode As Byte) As UInt32
	End Function

	'同期方法
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_SyncAdj")> _
	Public Function TUSB0224ADM_SyncAdj(ByVal SerialNumber As String, _
			ByVal Com As Byte) As UInt32
	End Function

	'A/Dボタンを押した時と同じ
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Ad_Sample")> _
	Public Function TUSB0224ADM_Ad_Sample(ByVal SerialNumber As String, _
			<Out()> ByVal Data As Integer()) As UInt32
	End Function

	'A/D係数を内部クロックか外部クロックどちらにするかの設定
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Ad_IntClock")> _
	Public Function TUSB0224ADM_Ad_IntClock(ByVal SerialNumber As String, _
			ByVal Sel As Byte, ByVal ClkDiv As UInt32, ByVal Filter As Byte) As UInt32
	End Function

	'入力モード
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Ad_Input")> _
	Public Function TUSB0224ADM_Ad_Input(ByVal SerialNumber As String, _
			ByVal Ch As Byte, ByVal Sens As Byte, ByVal Couple As Byte, ByVal Gain As Byte) As UInt32
	End Function
	''' <summary>
	''' Reads back the Sens, Couple and Gain bytes of one channel, in the same order that
	''' TUSB0224ADM_Ad_Input takes them, so a setting can be checked after it is applied. The three
	''' ByRef bytes receive the values only when the call fills them. Check the returned code before
	''' trusting them.
	''' </summary>
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Ad_InputChk")> _
	Public Function TUSB0224ADM_Ad_InputChk(ByVal SerialNumber As String, ByVal Ch As Byte, _
			<Out()> ByRef Sens As Byte, <Out()> ByRef Couple As Byte, <Out()> ByRef Gain As Byte) As UInt32
	End Function

	'トリガ標準レベル設定
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Smpl_TrgLevel")> _
	Public Function TUSB0224ADM_Smpl_TrgLevel(ByVal SerialNumber As String, _
			ByVal _Select As Byte, ByVal AinSel As Byte, ByVal Level1 As Int32, ByVal Level2 As Int32) As UInt32
	End Function

	'サンプル開始
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Smpl_Start")> _
	Public Function TUSB0224ADM_Smpl_Start(ByVal SerialNumber As String, _
			ByVal PreTrgLen As UInt32, ByVal SampleChSel As Byte) As UInt32
	End Function

	'サンプル停止
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Smpl_Stop")> _
	Public Function TUSB0224ADM_Smpl_Stop(ByVal SerialNumber As String) As UInt32
	End Function

	'サンプル状態チェック
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Smpl_Status")> _
	Public Function TUSB0224ADM_Smpl_Status(ByVal SerialNumber As String, _
			ByVal Ch As Byte, <Out()> ByRef Status As Byte, <Out()> ByRef DataLen As UInt32) As UInt32
	End Function

	'データ取得
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Smpl_Data")> _
	Public Function TUSB0224ADM_Smpl_Data(ByVal SerialNumber As String, _
			ByVal Ch As Byte, <Out()> ByVal Data As Integer(), <[In](), Out()> ByRef DataLen As UInt32) As UInt32
	End Function

	'ソフトウェアトリガ
	<DllImport("TUSB0224ADM.DLL", EntryPoint:="TUSB0224ADM_Smpl_SoftTrigger")> _
	Public Function TUSB0224ADM_Smpl_SoftTrigger(ByVal SerialNumber As String) As UInt32
	End Function

	''' <summary>
	''' Converts a status code from any of the imported functions into a message. For example,
	''' calling TUSB0224ADM_Smpl_Start during a run would return &amp;H8, which maps to the
	''' "sampling in progress" text.
	''' </summary>
	Public Function GetErrMessage(ByVal ErrCode As UInt32) As String
		Select Case ErrCode
			Case &H0 : Return "正常終了しました"
			Case &H1 : Return "引数が不正です"
			Case &H2 : Return "接続されていません"
			Case &H3 : Return "接続されている台数が多すぎます"
			Case &H4 : Return "デバイスがみつかりません"
			Case &H5 : Return "デバイスは接続されていません"
			Case &H6 : Return "USB通信エラーです"
			Case &H7 : Return "デバイスは接続されています"
			Case &H8 : Return "サンプリング動作中です"
			' Any code outside 0 to 8, such as &H9, falls through to the unknown-error text, so
			' the function never returns Nothing.
			Case Else : Return "不明なエラーです"
		End Select
	End Function

End Module
End Namespace
