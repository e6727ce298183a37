Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Partial Module Module_MakeToneFile

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'マーカーファイルのヘッダを表す構造体
	'   Title:ファイル名（拡張子は「MK」）
	'   Subject:題（特に定義はない／未使用）　　　
	'   Num:マーカーの総数
	'   Point：マーカーが入っている順番のポインタ（InitInSmp順）
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure MkHead
		Private Title As String     '16
		Private Subject As String       '16
		Private Num As Integer          '4
		''' <summary>
		''' Holds Num entries, so it takes Num × 4 bytes in the file. For example, 10 markers take
		''' 40 bytes.
		''' </summary>
		Private Point() As Integer       'Num*4
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'p-t-simファイルのヘッダを表す構造体
	'   Title:ファイル名（拡張子は「PTR」）
	'   Num:音の総数
	'   InitS：冒頭からここまでのサンプル数（実際は未使用？）
	'   TermS：末尾からここまでのサンプル数（実際は未使用？）
	'   Point：p-t-simがファイル内に入っている順番のポインタ
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure PtHead
		Private Title As String     '16
		Private Num As Integer          '4
		Private InitS As Double         '8
		Private TermS As Double         '8
		''' <summary>
		''' Holds Num entries of 8 bytes each, so 10 sounds take 80 bytes.
		''' </summary>
		Private Point() As Long          'Num*8
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'p-t-simファイルの各パートを表す構造体
	'   MkNum：マーカーの数
	'   Marker：マーカーの番号（配列に入れている）
	'   IOI：IOIの時間(msec)（配列に入れている）
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure PtPar
		Private MkNum As Integer            '4
		''' <summary>
		''' Marker and IOI each hold MkNum entries.
		''' </summary>
		Private Marker() As Integer         'MNum*4
		Private IOI() As Double             'MNum*8
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'AMPLファイルを表す構造体
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure WavAmp
		''' <summary>
		''' Samples are signed 16-bit values, so each must lie from -32768 to 32767.
		''' </summary>
		Dim dat() As Short
	End Structure
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'調波性構造音のパラメータを表す構造体
	'   freq:基本周波数
	'   lowest,highest:最低次と最高次
	'   dur:持続時間（msec）
	'   rt,ft:立上りと立ち下がり(dur*100分率）
	'   peak:振幅山のありか（dur*100分率）
	'   amp:平均振幅（最高値に対する分率）
	'   hslope:各倍音の振幅傾斜$（先頭要素が基本周波数、以下それより："t"もあり）
	'   stretching:ストレッチング^
	'   nadd:ノイズ付加率$
	'           （以上３つに対するソフトは音色ファイルにて定義する）
	'   oddlevel：有標/非標レベル（実際は未使用）
	'   iniPhase：初期位相
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure harmPar
		Private freq As Double
		Private lowest As Integer
		Private highest As Integer
		Private dur As Double
		''' <summary>
		''' rt and ft are percentages of dur. With dur 500 ms and rt 10, the rise lasts 50 ms.
		''' </summary>
		Private rt As Double
		Private ft As Double
		Private peak As Integer
		Private amp As Double
		''' <summary>
		''' The first element is the slope for the fundamental, and the rest follow in harmonic
		''' order.
		''' </summary>
		Private hslope() As Double
		Private stretching As Double
		Private nadd As Double
		Private oddlevel As Double
		Private iniPhase As Double
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'基本周波数の動き(LFT)パラメータを表す構造体
	'   （以下引数同様）
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure lftPar
		Private freq As Double
		Private dur As Double
		Private rt As Double
		Private ft As Double
		Private iniPhase As Double
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'推移パラメータを表す構造体
	'   ifreq：基準基本周波数比
	'   lfreq：最終基本周波数比
	'   ilevel：初期累積変動レベル
	'   llevel:最終累積変動レベル
	'   （以下引数同様）
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure movePar
		Private ifreq As Double
		Private lfreq As Double
		Private ilevel As Double
		Private llevel As Double
		Private dur As Double
		Private rt As Double
		Private ft As Double
		Private iniPhase As Double
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'狭帯域雑音のパラメータを表す構造体
	'   dur:持続時間
	'   rt,ft:立ち上がりと立ち下がり区間長
	'   amp:振幅
	'   ifreq:中心周波数
	'   lfreq:雑音のフィルタ帯域の幅……だが、ソフト「DB0-Band_sub_Make」への実引数
	'    では比（対数）を与えている（？）
	'   nc:クラス(1 or 2)
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure noisePar
		Private dur As Double
		Private rt As Double
		Private ft As Double
		Private amp As Double
		Private ifreq As Double
		Private lfreq As Double
		Private nc As Integer
	End Structure

	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'単純音のパラメータを表す構造体
	'   以下引数同様：ipはiniPhase
	'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure tonePar
		Dim freq As Double
		Dim dur As Double
		Dim rt As Double
		Dim ft As Double
		Dim amp As Double
		Dim iniPhase As Double
	End Structure

	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	'WAVファイルのヘッダを表す構造体（音色コード，内部定義）
	''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
	Structure wavHeader
		''' <summary>
		''' Each label is held at exactly four characters so the header keeps the fixed RIFF byte
		''' layout when it is read or written. A longer or shorter string would shift every later
		''' field.
		''' </summary>
		<VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim riffLabel As String
		''' <summary>
		''' In the RIFF format this is the file length minus the 8 bytes taken by the "RIFF" label
		''' and this field.
		''' </summary>
		Dim totalSize As Integer
		<VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim waveLabel As String
		<VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim fmtLabel As String
		Dim fmtChkSize As Integer
		Dim fmtTag As Short
		Dim channelTag As Short
		Dim smplPerSec As Integer
		''' <summary>
		''' Bytes per second is smplPerSec times blockAlign. For example, 44100 Hz mono 16-bit gives
		''' 44100 × 2 = 88200.
		''' </summary>
		Dim avgByte As Integer
		''' <summary>
		''' Bytes per sample frame is channelTag times bitParSmpl / 8, so mono 16-bit gives 2.
		''' </summary>
		Dim blockAlign As Short
		Dim bitParSmpl As Short
		<VBFixedString(4), MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Dim dataLabel As String
		Dim datasize As Short
	End Structure

End Module
