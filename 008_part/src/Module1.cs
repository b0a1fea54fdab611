/// <summary>
/// Exposes a managed Dalrizo.FP.FP device object to native callers through a dalriZoAPIWrapper
/// whose first 8 bytes point to a native block holding a GCHandle. Create allocates that block and
/// an empty handle, then points the handle at a new FP object. Every other method rebuilds the
/// handle through GetTarget and forwards to the device, translating native enums to FP enums and
/// back and turning managed strings into ANSI text. Create must run before any other call on a
/// wrapper, and Destroy must run last, because Destroy frees both the handle and the block. Setters
/// that map enums return 0 on success and -1 for a value with no case.
/// </summary>
internal class Module1 {
	/// <summary>
	/// strncpy from msvcrt fills caller-supplied buffers in the string getters below; it copies at
	/// most p2 bytes and zero-fills the rest when the source text is shorter.
	/// </summary>
	[System.Runtime.InteropServices.DllImport("msvcrt.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "strncpy", SetLastError = true), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged), System.Security.SuppressUnmanagedCodeSecurity]
	internal static extern unsafe sbyte* strncpy(sbyte* p0, sbyte* p1, ulong p2);
	/// <summary>
	/// Native allocation entry point used by Create for the 8-byte handle block; memory from it is
	/// released only through delete below.
	/// </summary>
	[System.Runtime.InteropServices.DllImport("msvcrt.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "??2@YAPEAX_K@Z", SetLastError = true), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged), System.Security.SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void* @new(ulong p0);
	[System.Runtime.InteropServices.DllImport("msvcrt.dll", CallingConvention = System.Runtime.InteropServices.CallingConvention.Cdecl, EntryPoint = "??3@YAXPEAX@Z", SetLastError = true), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Unmanaged), System.Security.SuppressUnmanagedCodeSecurity]
	internal static extern unsafe void delete(void* p0);
	/// <summary>
	/// Fills the wrapper's first slot with a pointer to a fresh handle block and makes the handle
	/// track a new FP device, then returns the same wrapper pointer. The wrapper must already point
	/// to at least 8 writable bytes.
	/// </summary>
	internal static unsafe dalriZoAPIWrapper* Create(dalriZoAPIWrapper* wrapper) {
		// The first 8 bytes at the start of the wrapper point to this 8-byte block, and the block
		// holds one GCHandle pointer. The wrapper is read as dalriZoWrapperPrivate, AutoGcRootFP
		// or GcRootFP, and each of these views reads the same handle slot.
		dalriZoWrapperPrivate* storage = (dalriZoWrapperPrivate*)@new(8ul);
		// constructed stays false only if GCHandle.Alloc throws, so the finally block releases
		// storage only on that path and lets the exception propagate.
		bool constructed = false;
		dalriZoWrapperPrivate* privateData;
		Dalrizo.FP.FP device;
		try {
			if (storage != null) {
				// Alloc(null) yields a normal handle with no target yet; the device is attached
				// only after the wrapper slot is filled.
				System.IntPtr handle = (System.IntPtr)System.Runtime.InteropServices.GCHandle.Alloc(null);
				*(void**)storage = handle.ToPointer();
				privateData = storage;
				constructed = true;
			} else {
				privateData = null;
				constructed = true;
			}
		} finally {
			if (!constructed) {
				delete(storage);
			}
		}
		*(dalriZoWrapperPrivate**)wrapper = privateData;
		device = new Dalrizo.FP.FP();
		// The handle target is still null here, so ResetTarget finds nothing to dispose and simply
		// stores the new device.
		ResetTarget(*(msclr.AutoGcRootFP**)wrapper, device);

		return wrapper;
	}
	/// <summary>
	/// Undoes Create in order: it detaches the device from the handle, frees the handle, then frees
	/// the block. The wrapper slot still holds the released block pointer afterwards, so no other
	/// call may use this wrapper once Destroy returns.
	/// </summary>
	internal static unsafe void Destroy(dalriZoAPIWrapper* wrapper) {
		dalriZoWrapperPrivate* privateData;
		msclr.AutoGcRootFP* root = *(msclr.AutoGcRootFP**)wrapper;
		GetTarget((GcRootFP*)root);
		// Setting the target to null drops the handle's reference to the device; Dispose is not
		// called here, unlike in ResetTarget.
		SetTarget((GcRootFP*)root, null);
		privateData = *(dalriZoWrapperPrivate**)wrapper;
		// A null block, which Create writes when its allocation returned null, skips both
		// releases.
		if (privateData != null) {
			// FreeHandle also zeroes the stored handle value before the block itself goes back
			// through delete.
			FreeHandle((GcRootFP*)privateData);
			delete(privateData);
		}
	}
	/// <summary>
	/// Each forwarding method below reads the block pointer from the wrapper, rebuilds the GCHandle
	/// and calls the device; the U1 return attribute marshals the bool as a single byte for native
	/// callers.
	/// </summary>
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool Connect(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).Connect();
	}
	internal static unsafe void StopMeasure(dalriZoAPIWrapper* wrapper) {
		GetTarget(*(GcRootFP**)wrapper).StopMeasure();
	}
	internal static unsafe void Disconnect(dalriZoAPIWrapper* wrapper) {
		GetTarget(*(GcRootFP**)wrapper).Disconnect();
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool FPGainRec(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).FPGainRec(iDeviceIdx);
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool FPDACRec(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).FPDACRec(iDeviceIdx);
	}
	/// <summary>
	/// Returns a new ANSI copy made by StringToHGlobalAnsi that is not freed here, so the caller
	/// owns the block and has to release it with the HGlobal free routine.
	/// </summary>
	internal static unsafe sbyte* GetDLLVersion(dalriZoAPIWrapper* wrapper) {
		return (sbyte*)System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).DLLVersion).ToPointer();
	}
	/// <summary>
	/// Same ownership as GetDLLVersion: the returned ANSI buffer is left for the caller to free.
	/// </summary>
	internal static unsafe sbyte* GetDeviceDriverVersion(dalriZoAPIWrapper* wrapper) {
		return (sbyte*)System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).DeviceDriverVersion).ToPointer();
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool Start(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).Start();
	}
	internal static unsafe void StopLoop(dalriZoAPIWrapper* wrapper) {
		GetTarget(*(GcRootFP**)wrapper).StopLoop();
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool GetRmtAllError(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).GetRmtAllError();
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool SetUSBParameters(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).SetUSBParameters();
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool Zero(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).Zero();
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool GetFPAllError(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).GetFPAllError(iDeviceIdx);
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool FPItfRec(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).FPItfRec(iDeviceIdx);
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool FPItfRec_3x3_1(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).FPItfRec_3x3_1(iDeviceIdx);
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool FPItfRec_3x3_2(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).FPItfRec_3x3_2(iDeviceIdx);
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool FPItfRec_3x3_3(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).FPItfRec_3x3_3(iDeviceIdx);
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool FPItfRec_3x3_4(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).FPItfRec_3x3_4(iDeviceIdx);
	}
	[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.U1)]
	internal static unsafe bool GetData(dalriZoAPIWrapper* wrapper, sbyte* cData, int iSize) {
		byte[] data = new byte[iSize];
		// The array is passed by ref, so the device may replace it; the copy then reads from
		// whichever array data refers to after the call.
		if (GetTarget(*(GcRootFP**)wrapper).GetData(ref data)) {
			System.Runtime.InteropServices.Marshal.Copy(data, 0, new System.IntPtr(cData), iSize);
			return true;
		}
		return false;
	}
	/// <summary>
	/// Translates the native range and channel enums to FP values before the lookup. Unmatched
	/// values do not fail: range falls back to RANGE_1 and channel to Fx, so an unknown channel
	/// reads the same as eChOut0_20mA. For example, eRng5V with eChOut0_10V queries RANGE_3 and My.
	/// </summary>
	internal static unsafe float GetFPFullScale(dalriZoAPIWrapper* wrapper, int iDeviceIdx, eRng eRange, eChOut eChanOut) {
		Dalrizo.FP.FP.CH_OUT channelOut;
		Dalrizo.FP.FP.RNG range = Dalrizo.FP.FP.RNG.RANGE_1;
		switch (eRange) {
			case eRng.eRngAUTO:
				range = Dalrizo.FP.FP.RNG.RANGE_1;
				break;
			case eRng.eRng1V25:
				range = Dalrizo.FP.FP.RNG.RANGE_2;
				break;
			case eRng.eRng5V:
				range = Dalrizo.FP.FP.RNG.RANGE_3;
				break;
		}
		channelOut = Dalrizo.FP.FP.CH_OUT.Fx;
		switch (eChanOut) {
			case eChOut.eChOut0_20mA:
				channelOut = Dalrizo.FP.FP.CH_OUT.Fx;
				break;
			case eChOut.eChOut4_20mA:
				channelOut = Dalrizo.FP.FP.CH_OUT.Fy;
				break;
			case eChOut.eChOutNeg10_10V:
				channelOut = Dalrizo.FP.FP.CH_OUT.Fz;
				break;
			case eChOut.eChOutNeg5_5V:
				channelOut = Dalrizo.FP.FP.CH_OUT.Mx;
				break;
			case eChOut.eChOut0_10V:
				channelOut = Dalrizo.FP.FP.CH_OUT.My;
				break;
			case eChOut.eChOut0_5V:
				channelOut = Dalrizo.FP.FP.CH_OUT.Mz;
				break;
		}
		return GetTarget(*(GcRootFP**)wrapper).get_FPFullScale(iDeviceIdx, range, channelOut);
	}
	internal static unsafe int GetDataCount(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).DataCount;
	}
	/// <summary>
	/// Maps each FP status onto one native status by case, for example IDLE becomes emDEVICESELECT
	/// and SLEEP becomes emRUN; any status value without a case returns emSYSERR.
	/// </summary>
	internal static unsafe eSystemStatus GetSystemStatus(dalriZoAPIWrapper* wrapper) {
		switch (GetTarget(*(GcRootFP**)wrapper).SystemStatus) {
			case Dalrizo.FP.FP.SYSTEM_STATUS.UNDETERMINED:
				return eSystemStatus.emNOLINK;
			case Dalrizo.FP.FP.SYSTEM_STATUS.NO_RMT:
				return eSystemStatus.emNORMAL;
			case Dalrizo.FP.FP.SYSTEM_STATUS.SEARCH:
				return eSystemStatus.emMANUAL;
			case Dalrizo.FP.FP.SYSTEM_STATUS.IDLE:
				return eSystemStatus.emDEVICESELECT;
			case Dalrizo.FP.FP.SYSTEM_STATUS.MEASURE:
				return eSystemStatus.emREVCONF;
			case Dalrizo.FP.FP.SYSTEM_STATUS.MEASURE_8CH:
				return eSystemStatus.emITFCONF;
			case Dalrizo.FP.FP.SYSTEM_STATUS.MEASURE_12CH:
				return eSystemStatus.emUSBCONF;
			case Dalrizo.FP.FP.SYSTEM_STATUS.EXT:
				return eSystemStatus.emBIGDATA;
			case Dalrizo.FP.FP.SYSTEM_STATUS.LEVEL:
				return eSystemStatus.emDISPLAY;
			case Dalrizo.FP.FP.SYSTEM_STATUS.ZERO:
				return eSystemStatus.emSCALE;
			case Dalrizo.FP.FP.SYSTEM_STATUS.SLEEP:
				return eSystemStatus.emRUN;
			case Dalrizo.FP.FP.SYSTEM_STATUS.UNKNOWN:
				return eSystemStatus.emSYSEND;
			case Dalrizo.FP.FP.SYSTEM_STATUS.STATUS_ERROR:
				return eSystemStatus.emEND;
			default:
				return eSystemStatus.emSYSERR;
		}
	}
	internal static unsafe int GetBufferByteCount(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).BufferByteCount;
	}
	internal static unsafe void SetBufferByteCount(dalriZoAPIWrapper* wrapper, int iByteCnt) {
		GetTarget(*(GcRootFP**)wrapper).BufferByteCount = iByteCnt;
	}
	internal static unsafe int GetSystemErrorCount(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).SystemErrorCount;
	}
	/// <summary>
	/// Same pattern for errors: each FP error code has one native counterpart chosen by case, for
	/// example BUFFER_OVERFLOW becomes eSystemDevSetError1, and any other value becomes
	/// eSystemUnknownError.
	/// </summary>
	internal static unsafe eErr GetSystemError(dalriZoAPIWrapper* wrapper) {
		switch (GetTarget(*(GcRootFP**)wrapper).SystemError) {
			case Dalrizo.FP.FP.ERR.NO_ERROR:
				return eErr.eSystemNoError;
			case Dalrizo.FP.FP.ERR.SEARCH_ERROR:
				return eErr.eSystemFPInfoMismatch;
			case Dalrizo.FP.FP.ERR.USB_ERROR:
				return eErr.eSystemScaleError;
			case Dalrizo.FP.FP.ERR.GET_RX_BYTECOUNT_ERROR:
				return eErr.eSystemMeasureError;
			case Dalrizo.FP.FP.ERR.READ_DATA_ERROR:
				return eErr.eSystemFPNoConnectError;
			case Dalrizo.FP.FP.ERR.SEND_COMMAND_ERROR:
				return eErr.eSystemDecodeError;
			case Dalrizo.FP.FP.ERR.REPLY_TIMEOUT:
				return eErr.eSystemConnectError;
			case Dalrizo.FP.FP.ERR.REPLY_ERROR:
				return eErr.eSystemMoreUSBError;
			case Dalrizo.FP.FP.ERR.WAKE_ERROR:
				return eErr.eSystemPPSError;
			case Dalrizo.FP.FP.ERR.WAKE_TIMEOUT:
				return eErr.eSystemMeasureModeNoChangeError;
			case Dalrizo.FP.FP.ERR.IDLE_ERROR:
				return eErr.eSystemRemoteChConfirmError;
			case Dalrizo.FP.FP.ERR.IDLE_TIMEOUT:
				return eErr.eSystemNotConfirmFPError;
			case Dalrizo.FP.FP.ERR.EXCEPTION:
				return eErr.eSystemScaleCapError;
			case Dalrizo.FP.FP.ERR.NO_FP:
				return eErr.eSystemGainSettingError;
			case Dalrizo.FP.FP.ERR.INDEX_ERROR:
				return eErr.eSystemDACSettingError;
			case Dalrizo.FP.FP.ERR.START_ERROR:
				return eErr.eSystemInterfaceSettingError;
			case Dalrizo.FP.FP.ERR.BUFFER_ERROR:
				return eErr.eSystemFunctionSettingError;
			case Dalrizo.FP.FP.ERR.BUFFER_OVERFLOW:
				return eErr.eSystemDevSetError1;
			case Dalrizo.FP.FP.ERR.MEASURE_TIMEOUT:
				return eErr.eSystemDevSetError2;
			case Dalrizo.FP.FP.ERR.DATA_COUNT_ERROR:
				return eErr.eSystemDevSetError3;
			case Dalrizo.FP.FP.ERR.NO_DATA:
				return eErr.eSystemDevSetError4;
			case Dalrizo.FP.FP.ERR.ILLEGAL_OPERATION:
				return eErr.eSystemDevSetError5;
			case Dalrizo.FP.FP.ERR.MEMORY_ERROR:
				return eErr.eSystemDevSetError6;
			case Dalrizo.FP.FP.ERR.ZERO_ERROR:
				return eErr.eSystemMeasSetError;
			default:
				return eErr.eSystemUnknownError;
		}
	}
	/// <summary>
	/// Returns 0 after writing the mapped FP mode, or -1 for a mode with no case, leaving the
	/// device unchanged; for example, eStatic3 sets MEASURE_MODE_8CH.
	/// </summary>
	internal static unsafe int SetMeasureMode(dalriZoAPIWrapper* wrapper, eMeasureMode eMeasMode) {
		switch (eMeasMode) {
			case eMeasureMode.eMoveAB:
				GetTarget(*(GcRootFP**)wrapper).MeasureMode = Dalrizo.FP.FP.MEASURE_MODE.MEASURE_MODE_INT;
				break;
			case eMeasureMode.eStatic1:
				GetTarget(*(GcRootFP**)wrapper).MeasureMode = Dalrizo.FP.FP.MEASURE_MODE.MEASURE_MODE_EXT;
				break;
			case eMeasureMode.eStatic2:
				GetTarget(*(GcRootFP**)wrapper).MeasureMode = Dalrizo.FP.FP.MEASURE_MODE.MEASURE_MODE_LEVEL;
				break;
			case eMeasureMode.eStatic3:
				GetTarget(*(GcRootFP**)wrapper).MeasureMode = Dalrizo.FP.FP.MEASURE_MODE.MEASURE_MODE_8CH;
				break;
			case eMeasureMode.eStatic4:
				GetTarget(*(GcRootFP**)wrapper).MeasureMode = Dalrizo.FP.FP.MEASURE_MODE.MEASURE_MODE_12CH;
				break;
			default:
				return -1;
		}
		return 0;
	}
	internal static unsafe int GetCount(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).Count;
	}
	/// <summary>
	/// Same 0 or -1 contract as SetMeasureMode; e2500_sps selects SPS_2K5, and any other unmatched
	/// eSps value leaves the device rate as it was.
	/// </summary>
	internal static unsafe int SetFreq(dalriZoAPIWrapper* wrapper, eSps eSampFreq) {
		switch (eSampFreq) {
			case eSps.e10000_sps:
				GetTarget(*(GcRootFP**)wrapper).Freq = Dalrizo.FP.FP.SPS.SPS_10K;
				break;
			case eSps.e5000_sps:
				GetTarget(*(GcRootFP**)wrapper).Freq = Dalrizo.FP.FP.SPS.SPS_5K;
				break;
			case eSps.e2500_sps:
				GetTarget(*(GcRootFP**)wrapper).Freq = Dalrizo.FP.FP.SPS.SPS_2K5;
				break;
			case eSps.e1000_sps:
				GetTarget(*(GcRootFP**)wrapper).Freq = Dalrizo.FP.FP.SPS.SPS_1K;
				break;
			case eSps.e500_sps:
				GetTarget(*(GcRootFP**)wrapper).Freq = Dalrizo.FP.FP.SPS.SPS_500;
				break;
			case eSps.e250_sps:
				GetTarget(*(GcRootFP**)wrapper).Freq = Dalrizo.FP.FP.SPS.SPS_250;
				break;
			default:
				return -1;
		}
		return 0;
	}
	/// <summary>
	/// Uses the same range mapping as GetFPFullScale, but an unmatched value returns -1 instead of
	/// falling back to RANGE_1.
	/// </summary>
	internal static unsafe int SetRange(dalriZoAPIWrapper* wrapper, eRng eRange) {
		switch (eRange) {
			case eRng.eRngAUTO:
				GetTarget(*(GcRootFP**)wrapper).Range = Dalrizo.FP.FP.RNG.RANGE_1;
				break;
			case eRng.eRng1V25:
				GetTarget(*(GcRootFP**)wrapper).Range = Dalrizo.FP.FP.RNG.RANGE_2;
				break;
			case eRng.eRng5V:
				GetTarget(*(GcRootFP**)wrapper).Range = Dalrizo.FP.FP.RNG.RANGE_3;
				break;
			default:
				return -1;
		}
		return 0;
	}
	internal static unsafe int GetRmtErrorCount(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).RmtErrorCount;
	}
	/// <summary>
	/// Converts the device text to a temporary ANSI block, copies it into the caller's buffer, then
	/// frees the temporary block, so unlike GetDLLVersion nothing is left for the caller to
	/// release.
	/// </summary>
	internal static unsafe void GetRmtError(dalriZoAPIWrapper* wrapper, sbyte* value, int maxStringLength) {
		sbyte* source;
		System.IntPtr text = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).RmtError);
		source = (sbyte*)text.ToPointer();
		// value must hold at least maxStringLength bytes, since strncpy writes that many bytes
		// even when the text is shorter.
		strncpy(value, source, (ulong)maxStringLength);
		System.Runtime.InteropServices.Marshal.FreeHGlobal(new System.IntPtr(source));
	}
	internal static unsafe int GetRemoteSerial(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).RemoteSerial;
	}
	/// <summary>
	/// Reads the serial through the device's indexer, with iDeviceIdx as the index.
	/// </summary>
	internal static unsafe int GetFPSerial(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper)[iDeviceIdx];
	}
	/// <summary>
	/// Same copy-then-free sequence as GetRmtError, applied to the remote version text.
	/// </summary>
	internal static unsafe void GetRemoteVersion(dalriZoAPIWrapper* wrapper, sbyte* value, int maxStringLength) {
		sbyte* source;
		System.IntPtr text = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).RemoteVersion);
		source = (sbyte*)text.ToPointer();
		strncpy(value, source, (ulong)maxStringLength);
		System.Runtime.InteropServices.Marshal.FreeHGlobal(new System.IntPtr(source));
	}
	internal static unsafe int GetFPErrorCount(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).get_FPErrorCount(iDeviceIdx);
	}
	/// <summary>
	/// Per-device form of GetRmtError: the error text for iDeviceIdx goes through the same
	/// temporary ANSI block and bounded strncpy copy.
	/// </summary>
	internal static unsafe void GetFPError(dalriZoAPIWrapper* wrapper, int iDeviceIdx, sbyte* value, int maxStringLength) {
		sbyte* source;
		System.IntPtr text = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).get_FPError(iDeviceIdx));
		source = (sbyte*)text.ToPointer();
		strncpy(value, source, (ulong)maxStringLength);
		System.Runtime.InteropServices.Marshal.FreeHGlobal(new System.IntPtr(source));
	}
	/// <summary>
	/// Same sequence for the version text of one device; GetFPRevision and GetFPType below follow
	/// it too.
	/// </summary>
	internal static unsafe void GetFPVersion(dalriZoAPIWrapper* wrapper, int iDeviceIdx, sbyte* value, int maxStringLength) {
		sbyte* source;
		System.IntPtr text = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).get_FPVersion(iDeviceIdx));
		source = (sbyte*)text.ToPointer();
		strncpy(value, source, (ulong)maxStringLength);
		System.Runtime.InteropServices.Marshal.FreeHGlobal(new System.IntPtr(source));
	}
	internal static unsafe void GetFPRevision(dalriZoAPIWrapper* wrapper, int iDeviceId, sbyte* value, int maxStringLength) {
		sbyte* source;
		System.IntPtr text = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).get_FPRevision(iDeviceId));
		source = (sbyte*)text.ToPointer();
		strncpy(value, source, (ulong)maxStringLength);
		System.Runtime.InteropServices.Marshal.FreeHGlobal(new System.IntPtr(source));
	}
	internal static unsafe void GetFPType(dalriZoAPIWrapper* wrapper, int iDeviceIdx, sbyte* value, int maxStringLength) {
		sbyte* source;
		System.IntPtr text = System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).get_FPType(iDeviceIdx));
		source = (sbyte*)text.ToPointer();
		strncpy(value, source, (ulong)maxStringLength);
		System.Runtime.InteropServices.Marshal.FreeHGlobal(new System.IntPtr(source));
	}
	/// <summary>
	/// Uses the same channel mapping as GetFPFullScale, but an unmatched channel returns -1f
	/// without querying the device.
	/// </summary>
	internal static unsafe float GetFPTrigLevel(dalriZoAPIWrapper* wrapper, int iDeviceIdx, eChOut eCh) {
		Dalrizo.FP.FP.CH_OUT channelOut;
		switch (eCh) {
			case eChOut.eChOut0_20mA:
				channelOut = Dalrizo.FP.FP.CH_OUT.Fx;
				break;
			case eChOut.eChOut4_20mA:
				channelOut = Dalrizo.FP.FP.CH_OUT.Fy;
				break;
			case eChOut.eChOutNeg10_10V:
				channelOut = Dalrizo.FP.FP.CH_OUT.Fz;
				break;
			case eChOut.eChOutNeg5_5V:
				channelOut = Dalrizo.FP.FP.CH_OUT.Mx;
				break;
			case eChOut.eChOut0_10V:
				channelOut = Dalrizo.FP.FP.CH_OUT.My;
				break;
			case eChOut.eChOut0_5V:
				channelOut = Dalrizo.FP.FP.CH_OUT.Mz;
				break;
			default:
				return -1f;
		}
		return GetTarget(*(GcRootFP**)wrapper).get_FPTrigLevel(iDeviceIdx, channelOut);
	}
	/// <summary>
	/// Writes dVal to the mapped channel of device iDeviceIdx and returns 0; an unmatched channel
	/// returns -1 before anything is written. The device setter takes index, channel, value in that
	/// order, unlike this method's parameters.
	/// </summary>
	internal static unsafe int SetFPTrigLevel(dalriZoAPIWrapper* wrapper, float dVal, int iDeviceIdx, eChOut eChanOut) {
		Dalrizo.FP.FP.CH_OUT channelOut;
		switch (eChanOut) {
			case eChOut.eChOut0_20mA:
				channelOut = Dalrizo.FP.FP.CH_OUT.Fx;
				break;
			case eChOut.eChOut4_20mA:
				channelOut = Dalrizo.FP.FP.CH_OUT.Fy;
				break;
			case eChOut.eChOutNeg10_10V:
				channelOut = Dalrizo.FP.FP.CH_OUT.Fz;
				break;
			case eChOut.eChOutNeg5_5V:
				channelOut = Dalrizo.FP.FP.CH_OUT.Mx;
				break;
			case eChOut.eChOut0_10V:
				channelOut = Dalrizo.FP.FP.CH_OUT.My;
				break;
			case eChOut.eChOut0_5V:
				channelOut = Dalrizo.FP.FP.CH_OUT.Mz;
				break;
			default:
				return -1;
		}
		GetTarget(*(GcRootFP**)wrapper).set_FPTrigLevel(iDeviceIdx, channelOut, dVal);
		return 0;
	}
	/// <summary>
	/// The setters for A, B and Az0 have no failure path of their own and return 0 after the device
	/// call; an exception from the device propagates instead.
	/// </summary>
	internal static unsafe int SetFPA(dalriZoAPIWrapper* wrapper, int iDeviceIdx, float dVal) {
		GetTarget(*(GcRootFP**)wrapper).set_FPA(iDeviceIdx, dVal);
		return 0;
	}
	internal static unsafe float GetFPA(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).get_FPA(iDeviceIdx);
	}
	internal static unsafe int SetFPB(dalriZoAPIWrapper* wrapper, int iDeviceIdx, float dVal) {
		GetTarget(*(GcRootFP**)wrapper).set_FPB(iDeviceIdx, dVal);
		return 0;
	}
	internal static unsafe float GetFPB(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).get_FPB(iDeviceIdx);
	}
	internal static unsafe int SetFPAz0(dalriZoAPIWrapper* wrapper, int iDeviceIdx, float dVal) {
		GetTarget(*(GcRootFP**)wrapper).set_FPAz0(iDeviceIdx, dVal);
		return 0;
	}
	internal static unsafe float GetFPAz0(dalriZoAPIWrapper* wrapper, int iDeviceIdx) {
		return GetTarget(*(GcRootFP**)wrapper).get_FPAz0(iDeviceIdx);
	}
	/// <summary>
	/// The caller owns the returned ANSI block, as with GetDLLVersion; GetFTDLLVersion below works
	/// the same way.
	/// </summary>
	internal static unsafe sbyte* GetLibraryVersion(dalriZoAPIWrapper* wrapper) {
		return (sbyte*)System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).LibraryVersion).ToPointer();
	}
	internal static unsafe sbyte* GetFTDLLVersion(dalriZoAPIWrapper* wrapper) {
		return (sbyte*)System.Runtime.InteropServices.Marshal.StringToHGlobalAnsi(GetTarget(*(GcRootFP**)wrapper).FTDLLVersion).ToPointer();
	}
	internal static unsafe int GetMatome(dalriZoAPIWrapper* wrapper) {
		return GetTarget(*(GcRootFP**)wrapper).Matome;
	}
	[System.Security.SecurityCritical, System.Diagnostics.DebuggerStepThrough]
	internal static unsafe void FreeHandle(GcRootFP* root) {
		System.IntPtr pointer = new System.IntPtr(*(long*)root);
		// The explicit IntPtr-to-GCHandle conversion rebuilds the handle from its stored value,
		// the reverse of the conversion in Create.
		System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
		handle.Free();
		*(long*)root = 0L;
	}
	[System.Security.SecurityCritical, System.Diagnostics.DebuggerStepThrough]
	internal static unsafe GcRootFP* SetTarget(GcRootFP* root, Dalrizo.FP.FP target) {
		System.IntPtr pointer = new System.IntPtr(*(long*)root);
		System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
		handle.Target = target;
		return root;
	}
	[System.Security.SecuritySafeCritical]
	internal static unsafe Dalrizo.FP.FP GetTarget(GcRootFP* root) {
		System.IntPtr pointer = new System.IntPtr(*(long*)root);
		System.Runtime.InteropServices.GCHandle handle = (System.Runtime.InteropServices.GCHandle)pointer;
		return (Dalrizo.FP.FP)handle.Target;
	}
	/// <summary>
	/// Swaps the device tracked by root. When newTarget differs from the current target, the
	/// current one is disposed if it is non-null and implements IDisposable, then newTarget is
	/// stored. Passing the current target again does nothing, so an object in use is not disposed.
	/// </summary>
	internal static unsafe void ResetTarget(msclr.AutoGcRootFP* root, Dalrizo.FP.FP newTarget) {
		if (GetTarget((GcRootFP*)root) != newTarget) {
			if (GetTarget((GcRootFP*)root) != null) {
				// The as-cast yields null for a target that does not implement IDisposable, and
				// that skips Dispose.
				System.IDisposable disposable = GetTarget((GcRootFP*)root) as System.IDisposable;
				if (disposable != null) {
					disposable.Dispose();
				}
			}
			SetTarget((GcRootFP*)root, newTarget);
		}
	}
}
