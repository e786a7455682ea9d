/*
 * Keeps a set of network cameras recording: proprietary Camera clients and RTSP clients are stored
 * by address, and each configured recording number has a CNVRRecChannel that receives their
 * frames. UpdateWorkMacList builds the channels and a private copy of the working configuration.
 * Connect first runs Remove on the queued removals, then connects the queued cameras;
 * CameraConnectDynamic adds discovered non-static cameras to that queue. Client callbacks map
 * frames and alarms to channels through RecNo. WorkProc, called repeatedly, advances the schedule
 * and alarm state, writes alarm log rows, rebuilds the status list and tears down RTSP clients
 * flagged for forced disconnect. Static helpers keep symbolic links to recorded AVI files under a
 * records folder.
 */
using System;
using System.IO;
using System.Collections.Generic;
using System.Threading;
using System.Drawing;
using System.Net.Sockets;

using libTools;

using TxAudioLib;

namespace AlneNix
{
	/// <summary>
	/// CNVRRecord 的摘要描述。
	/// </summary>
	public class CNVRRecord : IDisposable
	{
		/// <summary>
		/// Folder name that GetOrCreateSymlinkDir appends to the drive or folder it is given.
		/// </summary>
		public const string SYMLINK_DIR_NAME = "records";
		/// <summary>
		/// Area code placed at the start of every link name built by CreateSymlink.
		/// </summary>
		public const string SYMLINK_AREA_ID = "340";

		/// <summary>
		/// Recording-stream frame rate limit that GetSelectType uses for some firmware; other
		/// firmware uses 5.
		/// </summary>
		private const int VLOSS_THRESHOLD = 15;
		/// <summary>
		/// Buffer size in bytes passed to WaveOutPlayer by WavePlay.
		/// </summary>
		private const int AUDIO_SAMPLE_SIZE = 8000;

		private EH_NotifyUpdateRecordTimeRange _onNotifyUpdateRecordTimeRange = null;
		private EH_NotifyCheckHDD _onNotifyCheckHDD = null;
		private EH_OnvifSetClient _onOnvifSetClient = null;

		/// <summary>
		/// Work entries waiting to be connected; AddWaitConnectCamera appends, and Connect takes
		/// them from the front until the list is empty.
		/// </summary>
		private List<CConfig.WorkMacSettings> _WaitConnectCameras = new List<CConfig.WorkMacSettings>();
		/// <summary>
		/// Addresses waiting to be torn down, filled by disconnect and login-failure callbacks and
		/// drained by Remove; AddWaitConnectCamera refuses an address while it is listed here.
		/// </summary>
		private List<string> _WaitRemoveCameras = new List<string>();

		/// <summary>
		/// Proprietary camera clients keyed by the address they were connected to; the dictionary
		/// itself also serves as the lock for adding and removing cameras.
		/// </summary>
		private Dictionary<string, Camera> _dicCamera; 
		/// <summary>
		/// RTSP clients keyed by the work entry's ip; also used as the lock around lookups and
		/// inserts.
		/// </summary>
		private Dictionary<string, CRTSPLive555> _dicRtsp;

		/// <summary>
		/// Recording channels keyed by RecNo; UpdateWorkMacList swaps in a whole new dictionary
		/// instead of editing this one.
		/// </summary>
		private Dictionary<int, CNVRRecChannel> _dicChannel = new Dictionary<int, CNVRRecChannel>();

		/// <summary>
		/// Clones of the configured entries that have IsWork set, keyed by RecNo; reads and writes
		/// are meant to happen under _workMacListLocker.
		/// </summary>
		private Dictionary<int, CConfig.WorkMacSettings> _dicWorkMacList = new Dictionary<int, CConfig.WorkMacSettings>();
		private object _workMacListLocker = new object();

		private List<CameraStatusInfo> _CameraStatusList = new List<CameraStatusInfo>();

		private bool _IsStopRecord = false;
		private bool _MustConnect = false;
		/// <summary>
		/// Filled by QueryPerformanceFrequency in the constructor.
		/// </summary>
		private long _TicksPerSecond;
		private bool _IsMustQueryDevice = false;
		private bool _disposed = false;

		#region Audio

		/// <summary>
		/// Decoder used by ADPcmDecode to turn ADPCM blocks into PCM for the playback FIFO.
		/// </summary>
		private CAdpcm _adpcm = new CAdpcm(16);
		private Queue<byte[]> _WaveDataQueue = new Queue<byte[]>();

		/// <summary>
		/// PCM buffer between ADPcmDecode, which writes, and WaveFiller, which reads whole device
		/// buffers.
		/// </summary>
		private FifoStream m_Fifo = new FifoStream();

		/// <summary>
		/// 聲音格式 8KHz,16LittleEndian,1 Channel
		/// </summary>
		private WaveFormat _WaveFormat = new WaveFormat(8000, 16, 1);

		private WaveOutPlayer m_Player;
		private byte[] m_PlayBuffer;

		#endregion

		/// <summary>
		/// Building the channels here means _dicChannel and _dicWorkMacList are filled before the
		/// first Connect or WorkProc call.
		/// </summary>
		public CNVRRecord()
		{
			_dicCamera = new Dictionary<string, Camera>();
			_dicRtsp = new Dictionary<string, CRTSPLive555>();
			CAdvanceTimer.QueryPerformanceFrequency(ref _TicksPerSecond);
			UpdateWorkMacList();
		}

		~CNVRRecord()
		{
			Dispose(false);
		}

		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);
		}

		/// <summary>
		/// Release runs only on an explicit Dispose; the finalizer path just sets the flag, because
		/// the camera clients it would tear down are managed objects that may already be finalized.
		/// </summary>
		private void Dispose(bool disposing)
		{
			if (!_disposed)
			{
				if (disposing)
				{
					Release();
				}
				_disposed = true;
			}
		}

		private void Release()
		{
			RemoveAllCamera();
		}

		#region 取單日錄影電腦端 QR-Code 錄影回放

		/// <summary>
		/// 取得或創建存放符號連結的目錄
		/// </summary>
		/// <param name="driveLetter">磁碟名稱</param>
		/// <returns>若創建失敗會傳回空字串</returns>
		public static string GetOrCreateSymlinkDir(string driveLetter)
		{
			// Example: driveLetter "D" gives D:\records; a drive given as a folder gets records in it.
			string dir = driveLetter.Length == 1 ? string.Format(@"{0}:\{1}", driveLetter, SYMLINK_DIR_NAME) : Path.Combine(driveLetter, SYMLINK_DIR_NAME);
			// An existing folder is returned as it is; otherwise it is created, and a failure is
			// logged and reported as an empty string, which every caller checks with
			// IsNullOrEmpty.
			if(Directory.Exists(dir))
			{
				return dir;
			}

			try
			{
				Directory.CreateDirectory(dir);
			}
			catch(Exception ex)
			{
				CLog.WriteLine(@"failed to create symbolic link for dir : {0}", dir);
				CLog.WriteLine("ex : {0}", ex.Message);
				return string.Empty;
			}
			return dir;
		}
		/// <summary>
		/// 依據檔名規則創建符號連結
		/// 檔名規則為：SYMLINK_AREA_ID + CamXXX + YYYMMddHHmmss + ".avi"
		///  SYMLINK_AREA_ID： 區碼
		///  CamXXX：錄影頻道編號
		///  YYYMMddHHmmss：錄影檔檔頭（起始端）時間戳記
		/// </summary>
		/// <param name="file">DBFileInfo，需包含DBFileInfo.RecInfo資訊</param>
		/// <returns>檔名包含完整路徑的符號連結，若失敗會傳回空字串</returns>
		public static string CreateSymlink(TxStruct.DBFileInfo file)
		{
			// The link folder sits on the recording's own drive, taken from file.Driver.
			string dir = GetOrCreateSymlinkDir(file.Driver);
			if(string.IsNullOrEmpty(dir))
			{
				return string.Empty;
			}


			// Example: RecNo 7 gives "340Cam007" followed by the 14-digit start timestamp and
			// ".avi"; D3 pads to at least three digits, so RecNo 1234 gives "Cam1234".
			string fileName = string.Format(
				@"{0}Cam{1:D3}{2:yyyyMMddHHmmss}.avi",
				SYMLINK_AREA_ID,
				file.RecNo,
				BitConverterEx.FromTime_T((uint)file.StartTime)
			);

			string fullSymName = Path.Combine(dir, fileName);

			// The name depends only on area, channel and start time, so the same recording maps to
			// the same link and an existing one is returned without reading its target.
			if(File.Exists(fullSymName))
			{
				return fullSymName;
			}

			try
			{
				// On failure the error is logged and an empty string is returned, the same signal
				// GetOrCreateSymlinkDir uses.
				SymbolicLink.CreateFileLink(fullSymName, file.FullFileName);
			}
			catch(Exception ex)
			{
				CLog.WriteLine(@"failed to create symbolic link for file : {0}", file.FullFileName);
				CLog.WriteLine("ex : {0}", ex.Message);
				return string.Empty;
			}

			return fullSymName;
		}

		/// <summary>
		/// 借由GetOrCreateSymlinkDir，取回符號連結目錄，並處理目錄裡面所有的符號連結
		/// </summary>
		/// <param name="driveLetter">磁碟名稱</param>
		/// <returns></returns>
		public static Dictionary<string, string> GetSymLinks(string driveLetter)
		{
			// Result maps a target file name, without its folder, to the full path of the link
			// pointing at it.
			Dictionary<string, string> db = new Dictionary<string, string>();

			string linkDir = GetOrCreateSymlinkDir(driveLetter);
			if(string.IsNullOrEmpty(linkDir))
			{
				return db;
			}

			DirectoryInfo dirinfo = new DirectoryInfo(linkDir);
			FileInfo[] files = dirinfo.GetFiles(@"*.avi");
			if(files == null)
			{
				return db;
			}
			string fullPath;

			foreach(FileInfo file in files)
			{
				// 若連結到錄影檔不存在，則刪除。
				// 若是遇到連結本身便是不存在的錄影檔，可能會永久佔用安裝本程式的磁碟空間。
				// 如果該磁碟本來就是錄影磁碟空間，或許這樣處理就可以了。
				// 或者，找出重複的檔名，若檔名相同，則刪除較舊的。
				if((file.Attributes & FileAttributes.ReparsePoint) == FileAttributes.ReparsePoint)
				{
					// Only reparse points are considered; plain .avi files in the folder are
					// skipped, and a link whose target cannot be read is skipped as well.
					fullPath = string.Empty;
					try
					{
						fullPath = SymbolicLink.GetTarget(file.FullName);
					}
					catch(Exception)
					{
						continue;
					}

					if(!string.IsNullOrEmpty(fullPath))
					{
						if(db.ContainsKey(Path.GetFileName(fullPath)))
						{
							// 符號連結以檔名為準，所以經常會碰到目標檔不同，但檔名相同（路徑不同）的連結。
							// 目前的處理方式是保留最後找到的那個。
							// 所以，目錄底下有重複的符號連結，是正常情形。
							// 這個行為和以往使用「連結檔案」的概念未相同。
							db.Remove(Path.GetFileName(fullPath));
							try
							{
								file.Delete();
							}
							catch(Exception)
							{
							}
						}
						// Keying by file name only means two links whose targets share a name in
						// different folders compete for one key.
						db.Add(Path.GetFileName(fullPath), file.FullName);
					}
				}
			}
			return db;
		}

		/// <summary>
		/// 刪除壞掉的符號連結
		/// </summary>
		/// <param name="driveLetter">磁碟名稱</param>
		public static void DeleteInvalidLinks(string driveLetter)
		{
			string linkDir = GetOrCreateSymlinkDir(driveLetter);
			if(string.IsNullOrEmpty(linkDir))
			{
				return;
			}

			DirectoryInfo dirinfo = new DirectoryInfo(linkDir);
			FileInfo[] files = dirinfo.GetFiles(@"*.avi");
			if(files == null)
			{
				return;
			}
			foreach(FileInfo file in files)
			{
				try
				{
					if(SymbolicLink.Exists(file.FullName))
					{
						continue;
					}
				}
				catch(Exception)
				{
				}

				try
				{
					file.Delete();
				}
				catch(Exception)
				{
				}
			}
		}

		#endregion

		#region Onvif

		/// <summary>
		/// Linear search for the RTSP client whose ONVIF profile token and service URI both match;
		/// returns null when there is none.
		/// </summary>
		private CRTSPLive555 Onvif_GetRTSP(string serviceURL, string profileToken)
		{
			lock (_dicRtsp)
			{
				foreach (CRTSPLive555 rtsp in _dicRtsp.Values)
				{
					if (rtsp.rtspInfo != null && rtsp.rtspInfo.onvifInfo != null
						&& rtsp.rtspInfo.onvifInfo.profile == profileToken
						&& rtsp.rtspInfo.onvifInfo.uri == serviceURL)
					{
						return rtsp;
					}
				}
				return null;
			}
		}

		/// <summary>
		/// Zero or negative rates are ignored; the stored frameRate is what
		/// rtsp_OnOnVideoFrameCompleted rounds into each frame's RecFPS.
		/// </summary>
		public void UpdateOnvifFPS(string serviceURL, string profileToken, int fps)
		{
			if (fps <= 0)
			{
				return;
			}

			CRTSPLive555 rtsp = Onvif_GetRTSP(serviceURL, profileToken);
			if (rtsp == null)
			{
				return;
			}
			rtsp.frameRate = fps;
		}

		/// <summary>
		/// Applies an ONVIF motion event to the channel's MotionAlarm, which is read, changed and
		/// written back; IsRTSP makes ProcMotionAlarm hand the alarm to ProcAlarm later.
		/// </summary>
		public void UpdateOnvifMotionAlarm(string serviceURL, string profileToken, bool isAlarm)
		{
			// Onvif_GetRTSP takes this same lock again, which a Monitor allows on the thread
			// already holding it.
			lock (_dicRtsp)
			{
				CNVRRecChannel chan = null;
				CRTSPLive555 rtsp = Onvif_GetRTSP(serviceURL, profileToken);
				if (rtsp == null)
				{
					return;
				}

				try
				{
					if (_dicChannel.ContainsKey(rtsp.RecNo))
					{
						chan = _dicChannel[rtsp.RecNo];
					}
				}
				catch (Exception)
				{
					chan = null;
				}

				if (chan == null)
				{
					return;
				}

				CNVRRecChannel.Alarm alarm = chan.MotionAlarm;
				alarm.On = isAlarm;
				if (alarm.On)
				{
					// A start time and a log row are only recorded when recording would follow:
					// post-alarm time is set, whole-course recording is on, or the channel is
					// already recording.
					if (CGlobal.Config.Basic.AfterAlarm > 0 || CGlobal.Config.Basic.AlarmRecordWholeCourse || chan.IsRecording)
					{
						alarm.IsRTSP = true;
						alarm.StartTime = DateTime.UtcNow;
						alarm.EndTime = alarm.StartTime;
						alarm.IsWriteToDB = true;
						CLog.WriteLine(CLog.LogType.Info, "Motion Alarm Event On [{0}] [{1}]", chan.MAC, chan.CameraName);
						AddAlarmLog(chan, alarm, TxEnum.AlarmLogType.Motion);
					}
				}
				else
				{
					// Turning the alarm off only stops recording here; the end time is written by
					// ProcAlarm on the next WorkProc pass while IsWriteToDB is still set.
					alarm.Recording = false;
				}
				chan.MotionAlarm = alarm;
			}
		}

		#endregion

		
		#region PublicEvent
		
		/// <summary>
		/// 關聯 OnNotifyUpdateRecordTimeRange
		/// </summary>
		public event EH_NotifyUpdateRecordTimeRange OnNotifyUpdateRecordTimeRange
		{
			// Synchronized accessors lock the instance, so concurrent subscribe and unsubscribe
			// calls cannot lose a handler while the delegate chain is rebuilt.
			[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				_onNotifyUpdateRecordTimeRange = (EH_NotifyUpdateRecordTimeRange) System.Delegate.Combine(_onNotifyUpdateRecordTimeRange, value);
			}
			[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				_onNotifyUpdateRecordTimeRange = (EH_NotifyUpdateRecordTimeRange) System.Delegate.Remove(_onNotifyUpdateRecordTimeRange, value);
			}
		}

		/// <summary>
		/// 關聯 OnNotifyCheckHDD
		/// </summary>
		public event EH_NotifyCheckHDD OnNotifyCheckHDD
		{
			[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				_onNotifyCheckHDD = (EH_NotifyCheckHDD) System.Delegate.Combine(_onNotifyCheckHDD, value);
			}
			[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				_onNotifyCheckHDD = (EH_NotifyCheckHDD) System.Delegate.Remove(_onNotifyCheckHDD, value);
			}
		}

		/// <summary>
		/// 關聯 OnOnvifSetClient
		/// </summary>
		public event EH_OnvifSetClient OnOnvifSetClient
		{
			[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				_onOnvifSetClient = (EH_OnvifSetClient) Delegate.Combine(_onOnvifSetClient, value);
			}
			[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				_onOnvifSetClient = (EH_OnvifSetClient) Delegate.Remove(_onOnvifSetClient, value);
			}
		}

		/// <summary>
		/// Raises the event only when a handler is attached.
		/// </summary>
		private void _AviWrite_OnNotifyCheckHDD()
		{
			if (_onNotifyCheckHDD != null)
			{
				_onNotifyCheckHDD();
			}
		}

		private void _AviWrite_OnNotifyUpdateRecordTimeRange()
		{
			if (_onNotifyUpdateRecordTimeRange != null)
			{
				_onNotifyUpdateRecordTimeRange();
			}
		}
		#endregion
        
		#region PublicFunction
        
		/// <summary>
		/// 停止紀錄狀態
		/// -true：不須紀錄，Stop Recording
		/// -false：需要紀錄
		/// </summary>
		public bool IsStopRecord
		{
			// When true, the proprietary camera frame callbacks return before building a frame;
			// the RTSP frame callbacks do not check it.
			get{ return _IsStopRecord; }
			set{ _IsStopRecord = value; }
		}

		/// <summary>
		/// 連線狀態是否需要連線
		/// </summary>
		public bool MustConnect
		{
			// Set by WorkProc: true while at least one channel has a video selection other than
			// Disable.
			get{ return _MustConnect; }
		}

		/// <summary>
		/// 是否有非固定 IP 的相機需要查詢
		/// </summary>
		public bool IsMustQueryDevice
		{
			// Set by UpdateWorkMacList when any working entry is not Static; CameraConnectDynamic
			// returns at once while it is false.
			get{ return _IsMustQueryDevice; }
		}

		#endregion

		#region CameraEvent

		/// <summary>
		/// Must mirror AddCameraEventHandler handler for handler so RemoveCamera detaches
		/// everything a camera was given.
		/// </summary>
		private void RemoveCameraEventHandler(Camera camera)
		{
			camera.OnCameraRecordSetting -= new EH_Camera_RecordSetting(camera_OnCameraRecordSetting);
			camera.OnDisconnected -= new EH_Camera_Disconnected(camera_OnDisconnected);
			camera.OnVideoFrameCompleted -= new EH_Camera_VideoFrameCompleted(camera_OnVideoFrameCompleted);
			camera.OnAudioFrameCompleted -= new EH_Camera_AudioFrameCompleted(camera_OnAudioFrameCompleted);
			camera.OnCameraAlarm -= new EH_Camera_Alarm(camera_OnCameraAlarm);
			camera.OnResponseCameraName -= new EH_Camera_ResponseCameraName(camera_OnResponseCameraName);
			camera.OnCameraLoginResponse -= new EH_Camera_LoginResponse(camera_OnCameraLoginResponse);
			camera.OnResponseMACAddress -= new EH_Camera_ResponseMACAddress(camera_OnResponseMACAddress);
			camera.OnIVSAlarm -= new EH_Camera_IVSAlarm(camera_OnIVSAlarm);
			camera.OnMotionEnhancedAlarm-=new EH_Camera_MotionEnhancedAlarm(camera_OnMotionEnhancedAlarm);

		}

		private void AddCameraEventHandler(Camera camera)
		{
			camera.OnCameraRecordSetting += new EH_Camera_RecordSetting(camera_OnCameraRecordSetting);
			camera.OnDisconnected += new EH_Camera_Disconnected(camera_OnDisconnected);
			camera.OnVideoFrameCompleted += new EH_Camera_VideoFrameCompleted(camera_OnVideoFrameCompleted);
			camera.OnAudioFrameCompleted += new EH_Camera_AudioFrameCompleted(camera_OnAudioFrameCompleted);
			camera.OnCameraAlarm += new EH_Camera_Alarm(camera_OnCameraAlarm);
			camera.OnResponseCameraName += new EH_Camera_ResponseCameraName(camera_OnResponseCameraName);
			camera.OnCameraLoginResponse += new EH_Camera_LoginResponse(camera_OnCameraLoginResponse);
			camera.OnResponseMACAddress += new EH_Camera_ResponseMACAddress(camera_OnResponseMACAddress);
			camera.OnIVSAlarm += new EH_Camera_IVSAlarm(camera_OnIVSAlarm);
			camera.OnMotionEnhancedAlarm += new EH_Camera_MotionEnhancedAlarm(camera_OnMotionEnhancedAlarm);
		}

		/// <summary>
		/// IVS alarms are always charged to channel 0's RecNo; a status object per ivsType is
		/// created the first time that type is seen, and any exception is swallowed.
		/// </summary>
		private void camera_OnIVSAlarm(Camera camera, libIVSDataStruct.CIVSAlarm alarm)
		{
			int recNo = camera.Channels[0].RecNo;
			try
			{
				if (!_dicChannel.ContainsKey(recNo))
				{
					return;
				}

				CNVRRecChannel chan = _dicChannel[recNo];


				if (!chan.ivsAlarm.ContainsKey(alarm.ivsType))
				{
					chan.ivsAlarm.Add(alarm.ivsType, new libIVSDataStruct.CIVSAlarmStatus(alarm.ivsType));
				}

				((libIVSDataStruct.CAlarmStatus<libIVSDataStruct.CIVSAlarm, List<System.Drawing.Point>>)chan.ivsAlarm[alarm.ivsType]).Update(alarm);
			}
			catch (Exception)
			{
			}

		}

		/// <summary>
		/// Same bookkeeping as camera_OnIVSAlarm for motion-enhanced alarms, except that exceptions
		/// are passed back to the caller.
		/// </summary>
		private void camera_OnMotionEnhancedAlarm(Camera camera, libIVSDataStruct.CMotionEnhancedAlarm alarm)
		{
			try
			{
				int recNo = camera.Channels[0].RecNo;
				if (!_dicChannel.ContainsKey(recNo))
				{
					return;
				}

				CNVRRecChannel chan = _dicChannel[recNo];


				if (!chan.motionEnhancedAlarm.ContainsKey(alarm.ivsType))
				{
					chan.motionEnhancedAlarm.Add(alarm.ivsType, new libIVSDataStruct.CMotionEnhancedAlarmStatus(alarm.ivsType));
				}

				((libIVSDataStruct.CAlarmStatus<libIVSDataStruct.CMotionEnhancedAlarm, Rectangle>)chan.motionEnhancedAlarm[alarm.ivsType]).Update(alarm);

			}
			catch (Exception)
			{
				throw;
			}
	 

		}

		private void camera_OnResponseMACAddress(Camera camera, string mac, byte type)
		{
		}

		/// <summary>
		/// On success each camera channel is matched by MAC to a work entry and given that entry's
		/// RecNo, which is how frame and alarm callbacks later find their channel. Locks are taken
		/// as _dicCamera then _workMacListLocker.
		/// </summary>
		private void camera_OnCameraLoginResponse(Camera camera, bool LoginOK)
		{
			lock (_dicCamera)
			{
				if (LoginOK)
				{
					if (camera.Channels != null)
					{
						for (int ch = 0; ch < camera.Channels.Length; ch++)
						{
							lock (_workMacListLocker)
							{
								foreach (CConfig.WorkMacSettings wms in _dicWorkMacList.Values)
								{
									if (wms.mac == camera.Channels[ch].MAC)
									{
										camera.Channels[ch].RecNo = wms.RecNo;
										wms.NetStatus = TxEnum.NetConnectStatus.Connected;
										CLog.WriteLine(CLog.LogType.System, "Camera Login Success [{0}] [{1}] [{2}]", wms.mac, wms.CameraName, wms.TypeID);
										if (camera.TypeID == CTxUDPDefine.TypeIDs.RTSPProxy)
										{
											TxEnum.StreamIDs streamID;
											Camera.Channel.Stream stream;
											int recNo;
											CNVRRecChannel chan;

											// Index 0 of __StreamIDs[ch] is the first stream of
											// channel ch, the one whose settings drive
											// GetSelectType.
											streamID = TxEnum.__StreamIDs[ch][0];
											stream = camera.Channels[ch].Streams[streamID];
											recNo = camera.Channels[ch].RecNo;
											if (recNo > 0)
											{
												try
												{
													if (_dicChannel.ContainsKey(recNo))
													{
														chan = _dicChannel[recNo];
														chan.SelectType = GetSelectType(camera, ch, stream);
														camera.Cmd.PD_VideoSelect(streamID, chan.SelectType);
														camera.Cmd.PD_SetAudioOn(true);
													}
												}
												catch
												{
												}
											}
										}
									}
								}
							}
						}
					}
				}
				else
				{
					CLog.WriteLine(CLog.LogType.Warring, "Camera [{0}] Login Fail !Please Check uid and pwd", camera.mac);
					// A failed login queues the camera's address; it is torn down by Remove at the
					// start of the next Connect.
					_WaitRemoveCameras.Add(camera.RemoteIP);
				}

			}
		}

		/// <summary>
		/// A nonzero MappingNo is appended in brackets, so "Gate" with MappingNo 2 becomes
		/// "Gate(2)". The configuration list is indexed as RecNo - 1, so it is updated only for
		/// RecNo 1 through Count.
		/// </summary>
		private void camera_OnResponseCameraName(Camera camera, int ch, string name)
		{
			int recNo = camera.Channels[ch].RecNo;
			try
			{
				if (_dicChannel.ContainsKey(recNo))
				{
					if(camera.Channels[ch].CMSSettings.MappingNo == 0)
						_dicChannel[recNo].CameraName = name;
					else
						_dicChannel[recNo].CameraName = name + "(" + camera.Channels[ch].CMSSettings.MappingNo.ToString() + ")";
					if (recNo > 0 && recNo <= CGlobal.Config.WorkMacList.Count)
					{
						CGlobal.Config.WorkMacList[recNo - 1].CameraName = _dicChannel[recNo].CameraName;
					}
				}
			}
			catch
			{
			}
		}

		private void camera_OnCameraAlarm(Camera camera, TxStruct.AlarmInfo info)
		{
			// Sensor alarms from MultiPD devices are dropped, and alarms naming a channel the
			// camera does not have are ignored.
			if (camera.TypeID == CTxUDPDefine.TypeIDs.MultiPD)
			{
				if (info.Type == TxEnum.AlarmLogType.Sensor)
				{
					return;
				}
			}

			if (info.ChannelID >= camera.Channels.Length)
			{
				return;
			}

			int recNo = camera.Channels[info.ChannelID].RecNo;
			try
			{
				if (_dicChannel.ContainsKey(recNo))
				{
					CNVRRecChannel chan = _dicChannel[recNo];
					CNVRRecChannel.Alarm alarm = new CNVRRecChannel.Alarm();
					switch (info.Type)
					{
						// A start is logged only when recording would follow; switching off only
						// clears Recording and leaves the end time to ProcSensorAlarm.
						case TxEnum.AlarmLogType.Sensor:
							alarm = chan.SensorAlarm;
							alarm.On = info.IsAlarmOn;
							if (alarm.On)
							{
								if (CGlobal.Config.Basic.AfterAlarm > 0 || CGlobal.Config.Basic.AlarmRecordWholeCourse || chan.IsRecording)
								{
									alarm.StartTime = DateTime.UtcNow;
									alarm.EndTime = alarm.StartTime;
									alarm.IsWriteToDB = true;
									CLog.WriteLine(CLog.LogType.Info, "Sensor Alarm Event On [{0}] [{1}]", chan.MAC, chan.CameraName);
									AddAlarmLog(chan, alarm, TxEnum.AlarmLogType.Sensor);
								}
							}
							else
							{
								alarm.Recording = false;
							}
							chan.SensorAlarm = alarm;
							break;
						case TxEnum.AlarmLogType.Motion:
							// Motion without rectangles is ignored. While the alarm is on, each
							// event only refreshes LastTriggerTime; ProcMotionAlarm turns it off
							// after more than 3 seconds without one and writes the log row then.
							if (info.RectList != null && info.RectList.Count > 0)
							{
								alarm = chan.MotionAlarm;
								if (alarm.On)
								{
									alarm.LastTriggerTime = DateTime.UtcNow;
									alarm.RectList = info.RectList;
								}
								else
								{
									// Unlike the sensor case, an active schedule rather than any
									// recording state allows a new motion alarm to start.
									if (CGlobal.Config.Basic.AfterAlarm > 0 || CGlobal.Config.Basic.AlarmRecordWholeCourse || chan.IsScheduleRecording)
									{
										alarm.On = true;
										alarm.StartTime = DateTime.UtcNow;
										alarm.LastTriggerTime = alarm.StartTime;
										alarm.RectList = info.RectList;
										alarm.IsWriteToDB = true;
										CLog.WriteLine(CLog.LogType.Info, "Motion Alarm Event On [{0}] [{1}]", chan.MAC, chan.CameraName);
									}
								}
								chan.MotionAlarm = alarm;
							}
							break;
						// Video loss adds a log row when it starts and updates that row on the
						// matching off event, but only if a start row was written.
						case TxEnum.AlarmLogType.VLoss:
							alarm = chan.VLossAlarm;
							alarm.On = info.IsAlarmOn;
							if (alarm.On)
							{
								alarm.StartTime = DateTime.UtcNow;
								alarm.EndTime = alarm.StartTime;
								alarm.ForceDisconnect = false;
								alarm.IsWriteToDB = true;
								CLog.WriteLine(CLog.LogType.Info, "VLoss Alarm Event On [{0}] [{1}] {2}",
									chan.MAC, chan.CameraName, alarm.StartTime.ToLocalTime().ToString("yyyy/MM/dd HH:mm:ss"));
								AddAlarmLog(chan, alarm, TxEnum.AlarmLogType.VLoss);
							}
							else
							{
								if (alarm.IsWriteToDB)
								{
									alarm.EndTime = DateTime.UtcNow;
									UpdateAlarmLog(chan, alarm, TxEnum.AlarmLogType.VLoss);
									alarm.IsWriteToDB = false;
									CLog.WriteLine(CLog.LogType.Info, "VLoss Alarm Event Off [{0}] [{1}] {2}",
										chan.MAC, chan.CameraName, alarm.EndTime.ToLocalTime().ToString("yyyy/MM/dd HH:mm:ss"));
								}
							}
							chan.VLossAlarm = alarm;
							break;

					}
				}
			}
			catch
			{
			}
		}

		/// <summary>
		/// Audio is always charged to channel 0 and marked as ADPCM; frames get local time while
		/// alarm times use UTC.
		/// </summary>
		private void camera_OnAudioFrameCompleted(Camera camera, byte[] buf)
		{
			if (_IsStopRecord)
				return;

			Camera.Channel.Stream subStream = camera.Channels[0].Streams[TxEnum.StreamIDs.ch_0_0];

			int recNo = camera.Channels[0].RecNo;

			if (recNo > 0)
			{
				CNVRRecChannel chan = null;
				CNVRRecChannel.RecFrame frame = new CNVRRecChannel.RecFrame();
				try
				{
					{
						if (_dicChannel.ContainsKey(recNo))
						{
							chan = _dicChannel[recNo];

							frame.type = CNVRRecChannel.enumFrameType.Audio;
							frame.IFrame = false;
							frame.buf = buf;
							frame.Time = DateTime.Now;
							frame.AudioCodec = TxEnum.RecAudioCodec.ADPCM;
						}
					}
				}
				catch
				{
					return;
				}

				if (chan != null)
				{
					chan.AddFrame(frame, false);
				}
			}
		}

		private void camera_OnVideoFrameCompleted(Camera camera, TxEnum.StreamIDs StrmID, byte[] buf, bool IFrame)
		{
			if (_IsStopRecord)
				return;

			// __ChIDs maps a stream id to the index of the channel it belongs to.
			int chIndex = TxEnum.__ChIDs[StrmID];
			Camera.Channel.Stream stream = camera.Channels[chIndex].Streams[StrmID];
			int recNo = camera.Channels[chIndex].RecNo;

			if (recNo > 0)
			{
				CNVRRecChannel chan = null;
				CNVRRecChannel.RecFrame frame = new CNVRRecChannel.RecFrame();
				try
				{
					{
						if (_dicChannel.ContainsKey(recNo))
						{
							chan = _dicChannel[recNo];
							// Stream ids ending in _0, _1 and _2 become master, slave and record
							// frames; any other id leaves the frame type at its default.
							switch (stream.StreamID)
							{
								case TxEnum.StreamIDs.ch_0_0:
								case TxEnum.StreamIDs.ch_1_0:
								case TxEnum.StreamIDs.ch_2_0:
								case TxEnum.StreamIDs.ch_3_0:
								case TxEnum.StreamIDs.ch_4_0:
								case TxEnum.StreamIDs.ch_5_0:
								case TxEnum.StreamIDs.ch_6_0:
								case TxEnum.StreamIDs.ch_7_0:
								case TxEnum.StreamIDs.ch_8_0:
								case TxEnum.StreamIDs.ch_9_0:
								case TxEnum.StreamIDs.ch_10_0:
								case TxEnum.StreamIDs.ch_11_0:
								case TxEnum.StreamIDs.ch_12_0:
								case TxEnum.StreamIDs.ch_13_0:
								case TxEnum.StreamIDs.ch_14_0:
								case TxEnum.StreamIDs.ch_15_0:
									frame.type = CNVRRecChannel.enumFrameType.MasterStrm;
									break;
								case TxEnum.StreamIDs.ch_0_1:
								case TxEnum.StreamIDs.ch_1_1:
								case TxEnum.StreamIDs.ch_2_1:
								case TxEnum.StreamIDs.ch_3_1:
								case TxEnum.StreamIDs.ch_4_1:
								case TxEnum.StreamIDs.ch_5_1:
								case TxEnum.StreamIDs.ch_6_1:
								case TxEnum.StreamIDs.ch_7_1:
								case TxEnum.StreamIDs.ch_8_1:
								case TxEnum.StreamIDs.ch_9_1:
								case TxEnum.StreamIDs.ch_10_1:
								case TxEnum.StreamIDs.ch_11_1:
								case TxEnum.StreamIDs.ch_12_1:
								case TxEnum.StreamIDs.ch_13_1:
								case TxEnum.StreamIDs.ch_14_1:
								case TxEnum.StreamIDs.ch_15_1:
									frame.type = CNVRRecChannel.enumFrameType.SlaveStrm;
									break;
								
								case TxEnum.StreamIDs.ch_0_2:
								case TxEnum.StreamIDs.ch_1_2:
								case TxEnum.StreamIDs.ch_2_2:
								case TxEnum.StreamIDs.ch_3_2:
								case TxEnum.StreamIDs.ch_4_2:
								case TxEnum.StreamIDs.ch_5_2:
								case TxEnum.StreamIDs.ch_6_2:
								case TxEnum.StreamIDs.ch_7_2:
								case TxEnum.StreamIDs.ch_8_2:
								case TxEnum.StreamIDs.ch_9_2:
								case TxEnum.StreamIDs.ch_10_2:
								case TxEnum.StreamIDs.ch_11_2:
								case TxEnum.StreamIDs.ch_12_2:
								case TxEnum.StreamIDs.ch_13_2:
								case TxEnum.StreamIDs.ch_14_2:
								case TxEnum.StreamIDs.ch_15_2:
									frame.type = CNVRRecChannel.enumFrameType.RecordStrm;
									break;
							}
							frame.IFrame = IFrame;
							frame.buf = buf;
							frame.RecFPS = stream.RecFPS;
							frame.IpInterval = (byte)stream.IPInterval;
							frame.FrameRate = (byte)stream.FrameRate;
							frame.Interlace = stream.Interlace;
							frame.Width = stream.Width;
							frame.Height = stream.Height;
							frame.MotionRefWidth = stream.MotionRefWidth;
							frame.MotionRefHeight = stream.MotionRefHeight;
							frame.VideoCodec = TxEnum.RecVideoCodec.H264;
							frame.VideoNeedFilter = camera.VideoNeedFilter;
							frame.Time = DateTime.Now;
						}
					}
				}
				catch
				{
				}

				if(chan != null)
				{
					chan.AddFrame(frame, false);
				}
			}
		}

		/// <summary>
		/// The disconnect is logged per mapped channel first; the camera itself is torn down later,
		/// when Remove processes the queued address.
		/// </summary>
		private void camera_OnDisconnected(Camera camera, bool UserClose)
		{
			ProcDisconnectAlarm(camera);
			lock (_WaitRemoveCameras)
			{
				_WaitRemoveCameras.Add(camera.RemoteIP);
			}
		}

		/// <summary>
		/// When the camera reports new recording settings, the stream selection is recomputed and
		/// sent back, and audio is switched on.
		/// </summary>
		private void camera_OnCameraRecordSetting(Camera camera, TxEnum.StreamIDs StrmID, byte FPS, byte Resolution)
		{
			int chIndex = TxEnum.__ChIDs[StrmID];
			Camera.Channel.Stream stream = camera.Channels[chIndex].Streams[StrmID];
			int recNo = camera.Channels[chIndex].RecNo;
			if (recNo > 0)
			{
				try
				{
					if (_dicChannel.ContainsKey(recNo))
					{
						CNVRRecChannel chan = _dicChannel[recNo];
						chan.SelectType = GetSelectType(camera, chIndex, stream);
						camera.Cmd.PD_VideoSelect(StrmID, chan.SelectType);
						camera.Cmd.PD_SetAudioOn(true);
					}
				}
				catch
				{
				}
			}
		}

		/// <summary>
		/// Works on a snapshot of the camera list, then recomputes and sends the stream selection
		/// for every channel that has a RecNo and a matching recording channel.
		/// </summary>
		public void ChangeVideoSelectType()
		{
			Camera[] cameras = null;
			try
			{
				cameras = new Camera[_dicCamera.Values.Count];
				_dicCamera.Values.CopyTo(cameras, 0);
			}
			catch (Exception ex)
			{
				CLog.WriteLine(CLog.LogType.Execption, "ChangeVideoSelectType Exception Msg = {0}", ex.Message);
			}

			foreach (Camera camera in cameras)
			{
				int recNo;
				if (camera.Channels != null)
				{
					for (int ch = 0; ch < camera.Channels.Length; ch++)
					{
						recNo = camera.Channels[ch].RecNo;

						if (recNo > 0)
						{
							try
							{
								if (_dicChannel.ContainsKey(recNo))
								{
									CNVRRecChannel chan = _dicChannel[recNo];
									TxEnum.StreamIDs streamID = TxEnum.__StreamIDs[ch][0];
									Camera.Channel.Stream stream = camera.Channels[ch].Streams[streamID];
									chan.SelectType = GetSelectType(camera, ch, stream);
									chan.IsSupportRecStream = camera.IsSupport(TxEnum.PDSupports.RecordingStream);
									camera.Cmd.PD_VideoSelect(streamID, chan.SelectType);
								}
							}
							catch
							{
							}
						}
					}
				}
			}
		}
        
		/// <summary>
		/// RTSP proxies always use the big stream. Otherwise cameras with a recording stream use it
		/// when its frame rate is at or below the threshold, adding the big stream if
		/// AlarmFullSpeed is set; above it, or without a recording stream, CIF chooses the small
		/// stream and anything else the big one. These branches can only yield BR, Rec, Small, Big
		/// or Disable.
		/// </summary>
		private TxEnum.VideoSelectType GetSelectType(Camera camera, int ch, Camera.Channel.Stream stream)
		{
			if (camera.TypeID == CTxUDPDefine.TypeIDs.RTSPProxy)
			{
				return TxEnum.VideoSelectType.Stream_Big;
			}

			bool isBigStream = false;
			bool isSmallStream = false;
			bool isRecStream = false;

			// Example: firmware starting with 4.21 and a recording stream at 10 fps gives 10 <=
			// 15, so the recording stream is used; with other firmware the limit is 5, and 10 fps
			// falls through to the resolution test.
			byte vlossThreshold = 5;
			if (camera.FirmwareVer.StartsWith("4.21") || camera.FirmwareVer.StartsWith("4.41"))
			{
				vlossThreshold = VLOSS_THRESHOLD;
			}
			else if (camera.FirmwareVer.StartsWith("4.30") || camera.FirmwareVer.StartsWith("4.31") || camera.FirmwareVer.StartsWith("4.32"))
			{
				if (stream.Width <= 1280)
				{
					vlossThreshold = VLOSS_THRESHOLD;
				}
			}

			if (camera.IsSupport(TxEnum.PDSupports.RecordingStream))
			{
				if (ch < camera.Channels.Length)
				{
					if (camera.Channels[ch].Streams[TxEnum.__StreamIDs[ch][0]].RecFPS <= vlossThreshold)
					{
						isRecStream = true;
						isBigStream = CGlobal.Config.Basic.AlarmFullSpeed;
					}
					else
					{
						isRecStream = false;
						if (stream.RecResolution == Camera.Channel.Stream.enumRecResolution.CIF)
						{
							isSmallStream = true;
							isBigStream = false;
						}
						else
						{
							isBigStream = true;
						}
					}
				}
			}
			else
			{
				isRecStream = false;
				if (stream.RecResolution == Camera.Channel.Stream.enumRecResolution.CIF)
				{
					isSmallStream = true;
					isBigStream = false;
				}
				else
				{
					isBigStream = true;
				}
			}

			if (isBigStream && isSmallStream && isRecStream)
				return TxEnum.VideoSelectType.Stream_BSR;
			if (isBigStream && isSmallStream)
				return TxEnum.VideoSelectType.Stream_BS;
			if (isBigStream && isRecStream)
				return TxEnum.VideoSelectType.Stream_BR;
			if (isSmallStream && isRecStream)
				return TxEnum.VideoSelectType.Stream_SR;
			if (isSmallStream)
				return TxEnum.VideoSelectType.Stream_Small;
			if (isBigStream)
				return TxEnum.VideoSelectType.Stream_Big;
			if (isRecStream)
				return TxEnum.VideoSelectType.Stream_Rec;
			return TxEnum.VideoSelectType.Disable;
		}

		#endregion

		#region RTSPEvent

		/// <summary>
		/// Must mirror AddRtspEventHandler so RemoveRtsp leaves no handler attached.
		/// </summary>
		private void RemoveRtspEventHandler(CRTSPLive555 rtsp)
		{
			rtsp.OnRtspLogin -= new CRTSPLive555.EH_RtspLogin(rtsp_OnRtspLogin);
			rtsp.OnOnVideoFrameCompleted -= new CRTSPLive555.EH_VideoFrameCompleted(rtsp_OnOnVideoFrameCompleted);
			rtsp.OnAudioFrameCompleted -= new CRTSPLive555.EH_AudioFrameCompleted(rtsp_OnAudioFrameCompleted);
			rtsp.OnRtspDisconnected -= new CRTSPLive555.EH_RtspDisconnected(rtsp_OnRtspDisconnected);
		}

		private void AddRtspEventHandler(CRTSPLive555 rtsp)
		{
			rtsp.OnRtspLogin += new CRTSPLive555.EH_RtspLogin(rtsp_OnRtspLogin);
			rtsp.OnAudioFrameCompleted += new CRTSPLive555.EH_AudioFrameCompleted(rtsp_OnAudioFrameCompleted);
			rtsp.OnOnVideoFrameCompleted += new CRTSPLive555.EH_VideoFrameCompleted(rtsp_OnOnVideoFrameCompleted);
			rtsp.OnRtspDisconnected += new CRTSPLive555.EH_RtspDisconnected(rtsp_OnRtspDisconnected);
		}

		/// <summary>
		/// Queues the client's URL for Remove rather than tearing it down inside its own callback.
		/// </summary>
		private void rtsp_OnRtspDisconnected(CRTSPLive555 sender)
		{
			_WaitRemoveCameras.Add(sender.URL);
		}

		/// <summary>
		/// RTSP audio keeps the codec the client reports and is passed to AddFrame with true, as
		/// RTSP video is, where camera frames pass false.
		/// </summary>
		private void rtsp_OnAudioFrameCompleted(CRTSPLive555 sender, byte[] buf, TxEnum.RecAudioCodec AudioCodec)
		{
			int recNo = sender.RecNo;
			if (recNo <= 0)
			{
				return;
			}

			CNVRRecChannel chan = null;
			CNVRRecChannel.RecFrame frame = new CNVRRecChannel.RecFrame();
			try
			{
				{
					if(!_dicChannel.ContainsKey(recNo))
					{
						return;
					}

					chan = _dicChannel[recNo];

					frame.type = CNVRRecChannel.enumFrameType.Audio;
					frame.IFrame = false;
					frame.buf = buf;
					frame.Time = DateTime.Now;
					frame.AudioCodec = AudioCodec;
				}
			}
			catch
			{
				return;
			}

			if (chan != null)
			{
				chan.AddFrame(frame, true);
			}
		}


		/// <summary>
		/// 																	
		/// 這裡傳遞來的資料，H.264 Start Code 00 00 00 01 已經被處理過。 	
		/// libUtility 為了要加快速度，  							
		/// 所以錄影的原始資料格式，並不會在有 Start Code，而變成 		         			
		/// byte[0-3] FrameLen																
		/// byte[4-7] UTFTimeStamp														
		/// byte[8-] 1Frame									
		/// 這樣的資料格式。						
		/// 播放時，要先讀出這兩個資訊，再解壓縮。
		/// </summary>
		/// <param name="sender"></param>
		/// <param name="buf"></param>
		/// <param name="VideoCodec"></param>
		/// <param name="IFrame"></param>
		private void rtsp_OnOnVideoFrameCompleted(CRTSPLive555 sender, byte[] buf, TxEnum.RecVideoCodec VideoCodec, bool IFrame)
		{
			int recNo = sender.RecNo;
			if (recNo > 0)
			{
				CNVRRecChannel chan = null;
				CNVRRecChannel.RecFrame frame = new CNVRRecChannel.RecFrame();
				try
				{
					{
						if (!_dicChannel.ContainsKey(recNo))
						{
							return;
						}

						chan = _dicChannel[recNo];
						frame.type = CNVRRecChannel.enumFrameType.MasterStrm;
						frame.IFrame = IFrame;
						frame.buf = buf;
						// The client's rate is rounded, so 29.97 becomes 30, and is reused for
						// IpInterval and FrameRate; a rate above 255 makes Convert.ToByte throw
						// and the frame is dropped.
						frame.RecFPS = Convert.ToByte(Math.Round(sender.frameRate));
						frame.IpInterval = frame.RecFPS;
						frame.FrameRate = frame.RecFPS;
						frame.Interlace = false;
						frame.Width = sender.videoWidth;
						frame.Height = sender.videoHeight;
						frame.VideoCodec = VideoCodec;
						frame.Time = DateTime.Now;
					}
				}
				catch
				{
					return;
				}

				if (chan != null)
				{
					chan.AddFrame(frame, true);
				}
			}
		}

		//錄影啟動正常之後會會到這裡
		private void rtsp_OnRtspLogin(CRTSPLive555 sender, bool LoginOK)
		{
			try
			{
				if (LoginOK)
				{
					if (_dicWorkMacList.ContainsKey(sender.RecNo))
					{
						CConfig.WorkMacSettings wms = _dicWorkMacList[sender.RecNo];
						if(wms.IsWork)
						{
							CLog.WriteLine(CLog.LogType.Info, "RTSP Camera Login [{0}] [{1}] [{2}]", wms.mac, wms.CameraName, wms.TypeID);
						}
					}
				}
				else
				{
					CLog.WriteLine(CLog.LogType.Warring, "RTSP Camera [{0}] Login Fail !Please Check uid and pwd", sender.mac);
					_WaitRemoveCameras.Add(sender.URL);
				}
			}
			catch (Exception ex)
			{
				CLog.WriteLine(CLog.LogType.Execption, "CNVRRecord::rtsp_OnRtspLogin msg={0}", ex.Message);
				_WaitRemoveCameras.Add(sender.URL);
			}
		}

		private void rtsp_OnRtspLoginResponse(CRTSPLive555 sender, bool LoginOK)
		{

		}

		private void rtsp_OnVideoFrameCompleted(CRTSPLive555 sender, TxEnum.RecVideoCodec VideoCodec, byte[] RawData, bool IFrame)
		{
		}
		#endregion

		/// <summary>
		/// 取得成功連線的相機列表，key 為 MAC，value 為 IP。
		/// </summary>
		/// <returns></returns>
		public Dictionary<string, string> GetConnectedCameras()
		{
			Dictionary<string, string> macIpList = new Dictionary<string, string>();
			try
			{
				Camera[] cameras = null;

				if (_dicCamera.Values.Count > 0)
				{
					cameras = new Camera[_dicCamera.Values.Count];
					_dicCamera.Values.CopyTo(cameras, 0);
					foreach (Camera camera in cameras)
					{
						macIpList.Add(camera.mac, camera.RemoteIP);
					}
				}
			}
			catch(Exception ex)
			{
				CLog.WriteLine(CLog.LogType.Execption, "GetConnectedCameras Exception! msg = {0}", ex.Message);
			}

			return macIpList;
		}

		/// <summary>
		/// Rebuilds channels and the working list from the configuration. Existing channels are
		/// flushed and dropped first; only entries with IsWork are kept, and for a repeated RecNo
		/// only the first entry counts, so RecNos 1, 2, 1 give channels 1 and 2.
		/// </summary>
		public void UpdateWorkMacList()
		{
			try
			{
				_IsMustQueryDevice = false;

				List<CConfig.WorkMacSettings> configWorkMacList
					= new List<CConfig.WorkMacSettings>(CGlobal.Config.WorkMacList);

				Dictionary<int, CConfig.WorkMacSettings> workMacList
					= new Dictionary<int, CConfig.WorkMacSettings>();

				Dictionary<int, CNVRRecChannel> chanList = new Dictionary<int, CNVRRecChannel>();
				RemoveAllChannels();
				for (int i = 0; i < configWorkMacList.Count; i ++)
				{
					if (configWorkMacList[i].IsWork && !workMacList.ContainsKey(configWorkMacList[i].RecNo))
					{
						CNVRRecChannel chan = new CNVRRecChannel(configWorkMacList[i].mac, configWorkMacList[i].RecNo);
						chan.ScheduleList = configWorkMacList[i].Schedules;
						chan.CameraName = configWorkMacList[i].CameraName;
						chanList.Add(configWorkMacList[i].RecNo, chan);
						workMacList.Add(configWorkMacList[i].RecNo, configWorkMacList[i].Clone());
						if (!configWorkMacList[i].Static)
						{
							_IsMustQueryDevice = true;
						}
					}
				}
				// Both dictionaries are replaced by reference under their own locks, so readers
				// see either the old set or the new one.
				lock(_dicChannel)
				{
					_dicChannel = chanList;
				}
				lock(_workMacListLocker)
				{
					_dicWorkMacList = workMacList;
				}
			}
			catch (Exception ex)
			{
				CLog.WriteLine(CLog.LogType.Execption, "CNVRRecord::UpdateWorkMacList msg={0}", ex.Message);
			}
		}

		/// <summary>
		/// Clearing IsScheduleRecording lets the next ProcSchedule pass decide afresh; schedules
		/// come from the cloned working list, which has the same RecNo keys as the channels.
		/// </summary>
		public void UpdateSchedule()
		{
			foreach (int recNo in _dicChannel.Keys)
			{
				_dicChannel[recNo].IsScheduleRecording = false;
				_dicChannel[recNo].ScheduleList = _dicWorkMacList[recNo].Schedules;
			}
		}

		#region WorkProc

		/// <summary>
		/// Example: at 13:30:00 nowSecond is 48600; an entry whose Weekly equals DayOfWeek (Sunday
		/// is 0) with start 46800 and end 50400 matches, both ends inclusive. Start and end are
		/// reduced modulo 86400 to seconds within a day.
		/// </summary>
		private void ProcSchedule(CNVRRecChannel ch)
		{
			bool scheduleRecording = false;
			byte weekly;
			int nowSecond;
			int startTime;
			int endTime;
			lock (ch.ScheduleList)
			{
				if (ch.ScheduleList.Count > 0)
				{
					DateTime now = DateTime.Now;
					weekly = (byte)now.DayOfWeek;
					nowSecond = (int)TimeSpan.Parse(DateTime.Now.ToString("HH:mm:ss")).TotalSeconds;
					foreach (CConfig.ScheduleSettings ss in ch.ScheduleList)
					{
						if (ss.Weekly == weekly)
						{
							startTime = ss.StartTime % 86400;
							endTime = ss.EndTime % 86400;
							if (nowSecond >= startTime && nowSecond <= endTime)
							{
								scheduleRecording = true;
								break;
							}
						}
					}
				}
				ch.IsScheduleRecording = scheduleRecording;
			}
		}

		private void ProcSensorAlarm(CNVRRecChannel ch)
		{
			CNVRRecChannel.Alarm alarm = ch.SensorAlarm;
			ProcAlarm(ch, ref alarm, "Sensor", TxEnum.AlarmLogType.Sensor);
			ch.SensorAlarm = alarm;
		}

		/// <summary>
		/// Recording is on while less than AfterAlarm seconds have passed since StartTime, or for
		/// as long as the alarm is on when whole-course recording is set. With AfterAlarm 10, an
		/// alarm started 4 seconds ago records, and one started 12 seconds ago stops. The log end
		/// time is written once, on the first pass after the alarm goes off.
		/// </summary>
		private void ProcAlarm(CNVRRecChannel ch, ref CNVRRecChannel.Alarm alarm, string eventTypeName, TxEnum.AlarmLogType logType)
		{
			TimeSpan ts = DateTime.UtcNow - alarm.StartTime;
			if (alarm.On)
			{
				if (CGlobal.Config.Basic.AlarmRecordWholeCourse)
				{
					alarm.Recording = true;
				}
				else
				{
					if (ts.TotalSeconds < CGlobal.Config.Basic.AfterAlarm)
					{
						alarm.Recording = true;
					}
					else
					{
						alarm.Recording = false;
					}
				}
			}
			else
			{
				if (ts.TotalSeconds < CGlobal.Config.Basic.AfterAlarm)
				{
					alarm.Recording = true;
				}
				else
				{
					alarm.Recording = false;
				}
			}

			if (alarm.IsWriteToDB)
			{
				if (!alarm.On)
				{
					alarm.EndTime = DateTime.UtcNow;
					UpdateAlarmLog(ch, alarm, logType);
					alarm.IsWriteToDB = false;
					CLog.WriteLine(CLog.LogType.Info, "{0} Alarm Event Off [{1}] [{2}]", eventTypeName, ch.MAC, ch.CameraName);
				}
			}
		}

		private void ProcRtspMotionAlarm(CNVRRecChannel ch)
		{
			CNVRRecChannel.Alarm alarm = ch.MotionAlarm;
			ProcAlarm(ch, ref alarm, "Motion", TxEnum.AlarmLogType.Motion);
			ch.MotionAlarm = alarm;
		}

		/// <summary>
		/// Only RTSP video loss is handled here: more than 15 seconds after StartTime the alarm is
		/// closed and ForceDisconnect is set, which WorkProc collects to tear down that channel's
		/// RTSP client.
		/// </summary>
		private void ProcVideoLossAlarm(CNVRRecChannel ch)
		{
			CNVRRecChannel.Alarm alarm = ch.VLossAlarm;
			if (alarm.IsRTSP)
			{
				if ((DateTime.UtcNow - alarm.StartTime).TotalSeconds > 15)
				{
					alarm.ForceDisconnect = true;
					alarm.On = false;
					alarm.EndTime = DateTime.UtcNow;
					UpdateAlarmLog(ch, alarm, TxEnum.AlarmLogType.VLoss);
					alarm.IsWriteToDB = false;
					CLog.WriteLine(CLog.LogType.Info, "VLoss Alarm Event Off [{0}] [{1}]", ch.MAC, ch.CameraName);
					ch.VLossAlarm = alarm;
				}
			}
		}

		/// <summary>
		/// Adds one log row, with start and end both now, for each camera channel that has a
		/// recording channel and a working entry.
		/// </summary>
		private void ProcDisconnectAlarm(Camera camera)
		{
			if (camera.Channels != null)
			{
				for (int ch = 0; ch < camera.Channels.Length; ch++)
				{
					int recNo = camera.Channels[ch].RecNo;
					if (recNo > 0)
					{
						try
						{
							if (_dicChannel.ContainsKey(recNo))
							{
								CNVRRecChannel chan = _dicChannel[recNo];
								if (chan.RecNo > 0)
								{
									CNVRRecChannel.Alarm alarm;
									lock (_workMacListLocker)
									{
										if (_dicWorkMacList.ContainsKey(chan.RecNo))
										{
											alarm = new CNVRRecChannel.Alarm();
											alarm.StartTime = DateTime.UtcNow;
											alarm.EndTime = DateTime.UtcNow;
											AddAlarmLog(chan, alarm, TxEnum.AlarmLogType.Disconnect);
											CLog.WriteLine(CLog.LogType.Info, "Disconnect Alarm Event [{0}] [{1}]", chan.MAC, chan.CameraName);
										}
									}
								}
							}
						}
						catch
						{
						}
					}
				}
			}
		}

		/// <summary>
		/// RTSP motion goes through ProcAlarm. Otherwise, with AfterAlarm 10, an alarm started at t
		/// and last triggered at t+5 still records at t+9, where 4 idle seconds turn it off and its
		/// row is written; at t+11 recording stops, since whole-course recording only holds while
		/// the alarm is on.
		/// </summary>
		private void ProcMotionAlarm(CNVRRecChannel ch)
		{
			CNVRRecChannel.Alarm alarm = ch.MotionAlarm;

			if (alarm.IsRTSP)
			{
				ProcRtspMotionAlarm(ch);
				return;
			}
			DateTime now = DateTime.UtcNow;
			TimeSpan sinceLastTrigger = now - alarm.LastTriggerTime;

			if (alarm.Recording || alarm.On)
			{
				DateTime afterAlarmEnd = alarm.StartTime.AddSeconds(CGlobal.Config.Basic.AfterAlarm);
				if (afterAlarmEnd < now)
				{
					if (CGlobal.Config.Basic.AlarmRecordWholeCourse && alarm.On)
					{
						alarm.Recording = true;
					}
					else
					{
						alarm.Recording = false;
					}
				}
				else
				{
					alarm.Recording = true;
				}
			}

			if (alarm.On && sinceLastTrigger.TotalSeconds > 3)
			{
				alarm.On = false;
			}

			if (alarm.IsWriteToDB)
			{
				if (!alarm.On)
				{
					alarm.EndTime = DateTime.UtcNow;
					AddAlarmLog(ch, alarm, TxEnum.AlarmLogType.Motion);
					alarm.IsWriteToDB = false;
					CLog.WriteLine(CLog.LogType.Info, "Motion Alarm Event Off [{0}] [{1}]", ch.MAC, ch.CameraName);
				}
			}
			ch.MotionAlarm = alarm;
		}

		/// <summary>
		/// Skips an address waiting for removal, one already queued, and one that already has a
		/// client in the matching dictionary, so each camera is queued at most once.
		/// </summary>
		private void AddWaitConnectCamera(CConfig.WorkMacSettings wms)
		{
			if (_WaitRemoveCameras.Contains(wms.ip))
			{
				return;
			}

			//Device is connecting
			for (int ch = 0; ch < _WaitConnectCameras.Count; ch++)
			{
				if (wms.ip == _WaitConnectCameras[ch].ip)
				{
					return;
				}
			}

			if (wms.TypeID == CTxUDPDefine.TypeIDs.RTSP)
			{
				//Device is connected
				if (!_dicRtsp.ContainsKey(wms.ip))
				{
					_WaitConnectCameras.Add(wms);
				}
			}
			else
			{
				//Device is connected
				lock (_dicCamera)
				{
					if (!_dicCamera.ContainsKey(wms.ip))
					{
						_WaitConnectCameras.Add(wms);
					}
				}
			}
		}

		/// <summary>
		/// Runs Remove first so addresses queued for teardown are freed before anything reconnects;
		/// static entries are queued next, with port 0 marking an RTSP camera, and the queue is
		/// then connected front to back.
		/// </summary>
		public void Connect()
		{
			try
			{
				Remove();

				CConfig.WorkMacSettings wms;

				lock (_workMacListLocker)
				{
					foreach (int recNo in _dicWorkMacList.Keys)
					{
						if (_dicWorkMacList.ContainsKey(recNo))
						{
							wms = _dicWorkMacList[recNo];
							if (wms.Static)
							{
								if (wms.Port == 0)
								{
									//UDP port 為 0，表示這攝影機為 RTSP 攝影機
									wms.TypeID = CTxUDPDefine.TypeIDs.RTSP;
								}

								if (wms.TypeID == CTxUDPDefine.TypeIDs.RTSP)
								{
									AddWaitConnectCamera(wms);
								}
								else
								{
									AddWaitConnectCamera(wms);
								}
								//Camera Channels check at OnCameraLoginResponse its in Lock workMacListLocker 
								//If In the same lock call that the program Deadlock!!!!
							}
						}
					}
				}

				while (_WaitConnectCameras.Count > 0)
				{
					wms = _WaitConnectCameras[0];

					switch (wms.TypeID)
					{
						case CTxUDPDefine.TypeIDs.RTSP:

							bool addRtsp = false;

							// Checked once without the lock and again under it, so a concurrent
							// caller cannot add a second client for the same address.
							if (!_dicRtsp.ContainsKey(wms.ip))
							{
								CRTSPLive555 rtspc = null;

								lock (_dicRtsp)
								{
									if (!_dicRtsp.ContainsKey(wms.ip))
									{
										rtspc = new CRTSPLive555(wms.mac, wms.RecNo);
										rtspc.rtspInfo = wms.rtspInfo;
										_dicRtsp.Add(wms.ip, rtspc);
										addRtsp = true;
									}
								}

								if (addRtsp)
								{
									AddRtspEventHandler(rtspc);
									wms.NetStatus = TxEnum.NetConnectStatus.Connected;
									if (_dicChannel.ContainsKey(rtspc.RecNo))
									{
										CNVRRecChannel chan = _dicChannel[rtspc.RecNo];
										chan.SelectType = TxEnum.VideoSelectType.Stream_Big;
										chan.CameraName = wms.CameraName;
										// Resetting the video loss start time makes the 15-second
										// limit in ProcVideoLossAlarm count from this connection
										// attempt.
										CNVRRecChannel.Alarm alarm = chan.VLossAlarm;
										alarm.StartTime = DateTime.UtcNow;
										alarm.ForceDisconnect = false;
										chan.VLossAlarm = alarm;
									}

									// Subscribers to OnOnvifSetClient get the client before it
									// connects, and only when it carries ONVIF information.
									if (rtspc.rtspInfo != null && rtspc.rtspInfo.onvifInfo != null && _onOnvifSetClient != null)
									{
										_onOnvifSetClient(this, rtspc);
									}
									rtspc.Connect(wms.ip, wms.uid, wms.pwd, false, false);
								}
							}

							break;
						default:
							bool add = false;
							// A camera with no channels, or whose address is already in the
							// dictionary, is disposed without connecting.
							Camera camera = new Camera(wms.mac, wms.TypeID);
							if (camera.Channels != null && camera.Channels.Length > 0)
							{
								lock (_dicCamera)
								{
									if (!_dicCamera.ContainsKey(wms.ip))
									{
										_dicCamera.Add(wms.ip, camera);
										add = true;
									}
									else
									{
										camera.Dispose();
									}
								}
							}
							else
							{
								camera.Dispose();
							}
							if (add)
							{
								AddCameraEventHandler(camera);
								if(wms.ssl)
								{
									camera.ConnectSSL(wms.ip, wms.Port, wms.uid, wms.pwd);
								}
								else
								{
									camera.Connect(wms.ip, wms.Port, wms.uid, wms.pwd);
								}
							}
							break;
					}

					// The entry leaves the queue only after it is handled; an exception ends the
					// loop and leaves the rest queued for the next Connect.
					_WaitConnectCameras.RemoveAt(0);
				}
			}
			catch(Exception ex)
			{
				CLog.WriteLine(CLog.LogType.Execption, "CNVRRecord::Connect {0}", ex.Message);
			}
		}

		/// <summary>
		/// Queues an address once, and only if a camera or RTSP client is stored under it.
		/// </summary>
		private void AddWaitRemoveCamera(string ip)
		{
			try
			{
				//Last Wait Remove
				for (int ch = 0; ch < _WaitRemoveCameras.Count; ch++)
				{
					if (ip == _WaitRemoveCameras[ch])
					{
						return;
					}
				}

				if (_dicCamera.ContainsKey(ip) || _dicRtsp.ContainsKey(ip))
				{
					_WaitRemoveCameras.Add(ip);
				}

			}
			catch(Exception ex)
			{
				CLog.WriteLine(CLog.LogType.Execption, "CNVRRecord::AddWaitRemoveCamera {0}", ex.Message);
			}
		}

		public void Remove()
		{
			try
			{
				//RemoveCamera or RemoveRTSP will Dead Lock
				//Camera RemoveCameraEventHandler('OnCameraLoginResponse') will try to lock workMacListLocker object 
				//So, here not lock workMacListLocker object.

				while (_WaitRemoveCameras.Count > 0)
				{
					// A camera client is tried before an RTSP client; an address found in neither
					// is just dropped from the queue.
					string ip = _WaitRemoveCameras[0];

					if (_dicCamera.ContainsKey(ip))
					{
						RemoveCamera(_dicCamera[ip]);
					}
					else if (_dicRtsp.ContainsKey(ip))
					{
						RemoveRtsp(_dicRtsp[ip]);
					}

					lock (_WaitRemoveCameras)
					{
						_WaitRemoveCameras.RemoveAt(0);
					}
				}
			}
			catch (Exception ex)
			{
				CLog.WriteLine(CLog.LogType.Execption, "CNVRRecord::Remove {0}", ex.Message);
			}
		}

		/// <summary>
		/// The reported MAC and seven variants, with the first six characters replaced by fixed
		/// prefixes and the last six kept, are matched against the working entries, taking at most
		/// one per variant. A MAC shorter than 12 characters makes Substring throw, which is
		/// logged.
		/// </summary>
		public void CameraConnectDynamic(CTxUDPParser.ResponseInfo info)
		{
			if (!_IsMustQueryDevice)
			{
				return;
			}

			try
			{
				List<int> recNos = new List<int>();
				List<string> macs = new List<string>(8);
				macs.Add(info.mac);
				macs.Add("0140A2" + info.mac.Substring(6, 6));
				macs.Add("0240A2" + info.mac.Substring(6, 6));
				macs.Add("0340A2" + info.mac.Substring(6, 6));
				macs.Add("0440A2" + info.mac.Substring(6, 6));
				macs.Add("0540A2" + info.mac.Substring(6, 6));
				macs.Add("0640A2" + info.mac.Substring(6, 6));
				macs.Add("0740A2" + info.mac.Substring(6, 6));
				lock (_workMacListLocker)
				{
					for (int i = 0; i < macs.Count; i++)
					{
						foreach (CConfig.WorkMacSettings wms in _dicWorkMacList.Values)
						{
							if (wms.mac == macs[i])
							{
								recNos.Add(wms.RecNo);
								break;
							}
						}
					}
					foreach (int recNo in recNos)
					{
						if (_dicWorkMacList.ContainsKey(recNo))
						{
							CConfig.WorkMacSettings wms = _dicWorkMacList[recNo];
							if (!wms.Static)
							{
								// A disconnected dynamic entry takes the discovered address, type
								// and port and is queued for the next Connect.
								if (wms.NetStatus == TxEnum.NetConnectStatus.Disconnected)
								{
									wms.TypeID = info.TypeID;
									wms.ip = info.ip;
									wms.Port = info.port;
									_dicWorkMacList[recNo] = wms;
									AddWaitConnectCamera(wms);
								}
								//sometime IP change
								else if (wms.NetStatus == TxEnum.NetConnectStatus.Connected && wms.mac.Substring(0, 2) == "00")
								{
									// For a connected entry whose address, type or port changed,
									// the old address is queued for removal and the new values
									// stored; once Remove marks it Disconnected, a later discovery
									// queues the reconnect.
									if (wms.ip != info.ip || wms.TypeID != info.TypeID || wms.Port != info.port)
									{
										CLog.WriteLine(CLog.LogType.Execption, "Camera Info Changed");
										if (wms.ip != info.ip)
										{
											CLog.WriteLine(CLog.LogType.Execption, "- IP {0} --> {1}", wms.ip, info.ip);
										}
										if (wms.TypeID != info.TypeID)
										{
											CLog.WriteLine(CLog.LogType.Execption, "- TypeID {0} --> {1}", wms.TypeID, info.TypeID);
										}
										if (wms.Port != info.port)
										{
											CLog.WriteLine(CLog.LogType.Execption, "- Port {0} --> {1}", wms.Port, info.port);
										}
										// The client is found under the address it was connected at.
										AddWaitRemoveCamera(wms.ip);
										wms.TypeID = info.TypeID;
										wms.ip = info.ip;
										wms.Port = info.port;
										_dicWorkMacList[recNo] = wms;
									}
								}
							}
						}
					}
				}
			}
			catch (Exception ex)
			{
				CLog.WriteLine(CLog.LogType.Execption, "CNVRRecord::CameraConnectDynamic msg={0}", ex.Message);
			}
		}

		/// <summary>
		/// Marks every mapped work entry Disconnected, detaches handlers, then removes the camera
		/// by RemoteIP and disposes it, all under the camera dictionary lock.
		/// </summary>
		private void RemoveCamera(Camera camera)
		{
			lock (_dicCamera)
			{
				for (int ch = 0; ch < camera.Channels.Length; ch ++)
				{
					int recNo = camera.Channels[ch].RecNo;
					if (recNo > 0)
					{
						if (_dicWorkMacList.ContainsKey(recNo))
						{
							_dicWorkMacList[recNo].NetStatus = TxEnum.NetConnectStatus.Disconnected;
						}
					}
				}
				RemoveCameraEventHandler(camera);
				_dicCamera.Remove(camera.RemoteIP);
				camera.Dispose();
			}
		}

		/// <summary>
		/// Takes one value per pass because removing entries while enumerating would break the
		/// enumerator; each channel gets ForceWrite before removal, and its work entry is marked
		/// Disconnected.
		/// </summary>
		private void RemoveAllChannels()
		{
			CNVRRecChannel chan;
			lock(_dicChannel)
			{
				while (_dicChannel.Count > 0)
				{
					chan = null;
					foreach (CNVRRecChannel ch in _dicChannel.Values)
					{
						chan = ch;
						break;
					}
					if (chan != null)
					{
						chan.ForceWrite();
						_dicChannel.Remove(chan.RecNo);
						lock (_workMacListLocker)
						{
							if (_dicWorkMacList.ContainsKey(chan.RecNo))
							{
								_dicWorkMacList[chan.RecNo].NetStatus = TxEnum.NetConnectStatus.Disconnected;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Removes the client from the dictionary by its URL, marks its work entry Disconnected,
		/// then detaches handlers before disconnecting and disposing it.
		/// </summary>
		private void RemoveRtsp(CRTSPLive555 rtspc)
		{
			lock (_dicRtsp)
			{
				_dicRtsp.Remove(rtspc.URL);
			}

			if (rtspc != null)
			{
				if (rtspc.RecNo > 0)
				{
					lock (_workMacListLocker)
					{
						if (_dicWorkMacList.ContainsKey(rtspc.RecNo))
						{
							_dicWorkMacList[rtspc.RecNo].NetStatus = TxEnum.NetConnectStatus.Disconnected;
						}
					}
				}
				RemoveRtspEventHandler(rtspc);
				rtspc.Disconnect();
				rtspc.Dispose();
			}
		}
		#endregion

		/// <summary>
		/// 釋放所有相機
		/// </summary>
		public void RemoveAllCamera()
		{
			Camera camera;
			CRTSPLive555 rtspc;

			lock (_WaitRemoveCameras)
			{
				_WaitConnectCameras.Clear();
				_WaitRemoveCameras.Clear();
			}

			while (_dicCamera.Count > 0)
			{
				camera = null;
				foreach (Camera c in _dicCamera.Values)
				{
					camera = c;
					break;
				}
				if (camera != null)
				{
					RemoveCamera(camera);
				}
			}

			while (_dicRtsp.Count > 0)
			{
				rtspc = null;
				foreach (CRTSPLive555 r in _dicRtsp.Values)
				{
					rtspc = r;
					break;
				}
				if (rtspc != null)
				{
					RemoveRtsp(rtspc);
				}
			}
			Thread.Sleep(1000);
		}

		#region   AlarmLog

		/// <summary>
		/// Times are converted to timestamps and narrowed to int before CNVRDB.AddAlarmLog stores
		/// the row; UpdateAlarmLog fills the same fields for an existing row.
		/// </summary>
		private void AddAlarmLog(CNVRRecChannel channel, CNVRRecChannel.Alarm alarm, TxEnum.AlarmLogType Type)
		{
			TxStruct.AlarmLogInfo alarmInfo = new TxStruct.AlarmLogInfo();
			alarmInfo.RecNo = channel.RecNo;
			alarmInfo.Type = Type;
			alarmInfo.MAC = channel.MAC;
			alarmInfo.StartTime = (int)CNVRTime.DateTimeToTimeStamp(alarm.StartTime);
			alarmInfo.EndTime = (int)CNVRTime.DateTimeToTimeStamp(alarm.EndTime);
			alarmInfo.CameraName = channel.CameraName;
			CNVRDB.AddAlarmLog(alarmInfo);
		}

		private void UpdateAlarmLog(CNVRRecChannel channel, CNVRRecChannel.Alarm alarm, TxEnum.AlarmLogType Type)
		{
			TxStruct.AlarmLogInfo alarmInfo = new TxStruct.AlarmLogInfo();
			alarmInfo.RecNo = channel.RecNo;
			alarmInfo.Type = Type;
			alarmInfo.MAC = channel.MAC;
			alarmInfo.StartTime = (int)CNVRTime.DateTimeToTimeStamp(alarm.StartTime);
			alarmInfo.EndTime = (int)CNVRTime.DateTimeToTimeStamp(alarm.EndTime);
			alarmInfo.CameraName = channel.CameraName;
			CNVRDB.UpdateAlarmLog(alarmInfo);
		}

		#endregion

		#region WavePlay

		/// <summary>
		/// Any running player is stopped first; the new one uses device -1, three buffers of
		/// AUDIO_SAMPLE_SIZE bytes and WaveFiller to refill them, and a construction failure stops
		/// playback again.
		/// </summary>
		private void WavePlay()
		{
			WaveStop();
			try
			{
				m_Player = new WaveOutPlayer(-1, _WaveFormat, AUDIO_SAMPLE_SIZE, 3, new BufferFillEventHandler(WaveFiller));
			}
			catch
			{
				WaveStop();
			}
		}

		/// <summary>
		/// A buffer is filled only from a FIFO holding at least size bytes; otherwise silence is
		/// played and nothing is read, so with size 8000 and 5000 bytes queued, all 5000 remain for
		/// a later call.
		/// </summary>
		private void WaveFiller(IntPtr data, int size)
		{
			if (m_PlayBuffer == null || m_PlayBuffer.Length < size)
			{
				m_PlayBuffer = new byte[size];
			}

			if (m_Fifo.Length >= size)
			{
				m_Fifo.Read(m_PlayBuffer, 0, size);
			}
			else
			{
				for (int i = 0; i < m_PlayBuffer.Length; i++)
				{
					m_PlayBuffer[i] = 0;
				}
			}
			System.Runtime.InteropServices.Marshal.Copy(m_PlayBuffer, 0, data, size);
		}

		/// <summary>
		/// Buffers shorter than 2003 bytes are ignored. The last three bytes are decoder state:
		/// byte size-1 is the previous index, and on a little-endian host byte size-2 is the low
		/// byte of the previous sample and size-3 the high byte; the bytes before them are decoded.
		/// </summary>
		private void ADPcmDecode(byte[] buf, int size)
		{
			if (size >= 2003)
			{
				ushort prevSample = BitConverter.ToUInt16(new byte[] { buf[size - 2], buf[size - 3] }, 0);
				byte prevIndex = buf[size - 1];
				byte[] pcm = null;
				if (_adpcm.Decode(buf, 0, size - 3, ref pcm, prevSample, prevIndex) && m_Fifo != null)
				{
					m_Fifo.Write(pcm, 0, pcm.Length);
				}
			}
		}

		/// <summary>
		/// The player is nulled even if Dispose throws, and the FIFO is flushed so old audio is not
		/// replayed.
		/// </summary>
		private void WaveStop()
		{
			if (m_Player != null)
			{
				try
				{
					m_Player.Dispose();
				}
				finally
				{
					m_Player = null;
				}
			}

			if (m_Fifo != null)
			{
				m_Fifo.Flush();
			}
		}

		#endregion

		#region CameraStatus

		#region CameraStatus info struct
		
		/// <summary>
		/// One row of the status snapshot that GetCameraStatusList builds for each working entry.
		/// </summary>
		public struct CameraStatusInfo
		{
			public int RecNo;
			public string CameraName;
			public bool Connected;
			public bool Recording;
			
			public bool ReSelectVideo;
			public string mac;
			public TxEnum.VideoSelectType SelectType;
			/// <summary>
			/// 主码流进码率
			/// </summary>
			public float FPS_MasterIn;
			/// <summary>
			/// 子码流进码率
			/// </summary>
			public float FPS_SlaveIn;
			/// <summary>
			/// 录像流进码率
			/// </summary>
			public float FPS_RecIn;
			/// <summary>
			/// 主码流出码率
			/// </summary>
			public float FPS_MasterOut;
			/// <summary>
			/// 子码流出码率
			/// </summary>
			public float FPS_SlaveOut;
			/// <summary>
			/// 录像流出码率
			/// </summary>
			public float FPS_RecOut;
			/// <summary>
			/// Taken from the channel's AvgBytes.
			/// </summary>
			public long Rate;
			public string ip;
		}

		#endregion

		public enum ConnectStatus : int
		{
			Disconnected = 0,
			Connected = 1,
		}

		public enum RecordErrCode : int
		{
			OK = 0,
			Fault = 1,
			NonRecord = 2,
			Connected = 3,
			ErrUidOrPwd = 4,
		}

		public List<CameraStatusInfo> CameraStatusList
		{
			get { return _CameraStatusList; }
		}

		/// <summary>
		/// 由各频道数据整理出给外部界面使用的数据结构
		/// </summary>
		/// <returns></returns>
		private List<CameraStatusInfo> GetCameraStatusList()
		{
			List<CameraStatusInfo> list = new List<CameraStatusInfo>();
			//如果修改 _dicWorkMacList 的都应该在 _workMacListLocker 下
			//否则会有麻烦
			lock (_workMacListLocker)
			{
				foreach (CConfig.WorkMacSettings wms in _dicWorkMacList.Values)
				{
					if (wms.RecNo > 0)
					{
						CameraStatusInfo csi = new CameraStatusInfo();
						csi.mac = wms.mac;
						csi.ip = wms.ip;
						try
						{
							if (_dicChannel.ContainsKey(wms.RecNo))
							{
								CNVRRecChannel chan = _dicChannel[wms.RecNo];
								csi.RecNo = wms.RecNo;
								csi.CameraName = chan.CameraName;
								if (chan.FPSInfo.MasterOut > 0 || chan.FPSInfo.SlaveOut > 0 || chan.FPSInfo.RecOut > 0)
								{
									csi.Recording = true;
								}
								else
								{
									csi.Recording = false;
								}
								
								csi.Connected = wms.NetStatus == TxEnum.NetConnectStatus.Connected;
								csi.SelectType = chan.SelectType;
								csi.FPS_MasterIn = chan.FPSInfo.MasterIn;
								csi.FPS_SlaveIn = chan.FPSInfo.SlaveIn;
								csi.FPS_RecIn = chan.FPSInfo.RecIn;
								csi.FPS_MasterOut = chan.FPSInfo.MasterOut;
								csi.FPS_SlaveOut = chan.FPSInfo.SlaveOut;
								csi.FPS_RecOut = chan.FPSInfo.RecOut;
								csi.Rate = chan.FPSInfo.AvgBytes;
							}
							else
							{
								if (_dicWorkMacList.ContainsKey(wms.RecNo))
								{
									csi.CameraName = _dicWorkMacList[wms.RecNo].CameraName;
								}
								csi.RecNo = wms.RecNo;
								csi.Recording = false;
								csi.Connected = false;
								csi.SelectType = TxEnum.VideoSelectType.Disable;
								csi.FPS_MasterIn = 0;
								csi.FPS_SlaveIn = 0;
								csi.FPS_RecIn = 0;
								csi.FPS_MasterOut = 0;
								csi.FPS_SlaveOut = 0;
								csi.FPS_RecOut = 0;
								csi.Rate = 0;
							}

							csi.ReSelectVideo = false;
							if (csi.SelectType != TxEnum.VideoSelectType.Disable && csi.FPS_MasterIn == 0 && csi.FPS_SlaveIn == 0 && csi.FPS_RecIn == 0)
							{
								csi.ReSelectVideo = true;
							}

							list.Add(csi);
						}
						catch
						{
						}
					}
				}
			}

			return list;
		}

		#endregion

		/// <summary>
		/// Counts WorkProc calls.
		/// </summary>
		private int _WorkProcCount = 0;

		/// <summary>
		/// 工作迴圈
		/// </summary>
		public void WorkProc()
		{
			_WorkProcCount++;

			CRTSPLive555 rtsp;

			//如果修改 _dicChannel 的都應該在 _dicChannel 上鎖
			//否則會有麻煩
			List<int> alarmChanNoList = new List<int>();
			//如果修改 _dicWorkMacList 的都應該在 _workMacListLocker 下
			//否則會有麻煩
			try
			{
				{
					if (_dicChannel.Count > 0)
					{
						bool mustConnect = false;
						foreach (CNVRRecChannel chan in _dicChannel.Values)
						{
							ProcSchedule(chan);
							ProcMotionAlarm(chan);
							ProcSensorAlarm(chan);
							ProcVideoLossAlarm(chan);

							if (chan.VLossAlarm.ForceDisconnect)
							{
								alarmChanNoList.Add(chan.RecNo);
							}
							chan.UpdateRecFPSInfo();

							if (!mustConnect && chan.SelectType != TxEnum.VideoSelectType.Disable)
							{
								mustConnect = true;
							}
							_MustConnect = mustConnect;
						}
					}
					else
					{
						_MustConnect = false;
					}
				}
			}
			catch
			{
				return;
			}

			//取得 相機狀態 列表，這個列表會給外部視窗界面使用
			//每1秒作一次
			_CameraStatusList = GetCameraStatusList();

			if (alarmChanNoList.Count > 0)
			{
				foreach (int recNo in alarmChanNoList)
				{
					if (_dicRtsp.Values.Count > 0)
					{
						CRTSPLive555[] rtsps = new CRTSPLive555[_dicRtsp.Values.Count];
						_dicRtsp.Values.CopyTo(rtsps, 0);
						rtsp = null;
						foreach (CRTSPLive555 r in rtsps)
						{
							if (r.RecNo == recNo)
							{
								rtsp = r;
								break;
							}
						}
						//確認 Thread 已經跳離，才可開始下次的連線
						if (rtsp != null)
						{
							// The URL is queued and the client removed right away, so its address
							// stays blocked for AddWaitConnectCamera until the next Remove clears
							// the queue.
							_WaitRemoveCameras.Add(rtsp.URL);
							RemoveRtsp(rtsp);
						}
					}
				}
			}
		}
	}
}
