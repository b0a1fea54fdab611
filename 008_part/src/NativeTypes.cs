// The native side's types Module1 is written against (the host plug-in's header is not in the
// tree): the wrapper the host holds, its private block, the msclr gcroot/auto_gcroot views of that
// block, and the host's enums. Written from Module1's uses; enum values in the order Module1 maps
// them, so each native value equals the library value it stands for.

/// <summary>
/// The host's wrapper object. Its first 8 bytes point to the private block.
/// </summary>
[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 8)]
internal struct dalriZoAPIWrapper {
}
/// <summary>
/// The private block: 8 bytes holding the GCHandle of the FP object.
/// </summary>
[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 8)]
internal struct dalriZoWrapperPrivate {
}
/// <summary>
/// gcroot&lt;FP&gt;: the same 8-byte handle slot.
/// </summary>
[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 8)]
internal struct GcRootFP {
}
namespace msclr {
	/// <summary>
	/// auto_gcroot&lt;FP&gt;: the same 8-byte handle slot.
	/// </summary>
	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 8)]
	internal struct AutoGcRootFP {
	}
}
internal enum eRng {
	eRngAUTO, eRng1V25, eRng5V
}
internal enum eChOut {
	eChOut0_20mA, eChOut4_20mA, eChOutNeg10_10V, eChOutNeg5_5V, eChOut0_10V, eChOut0_5V
}
internal enum eSystemStatus {
	emNOLINK, emNORMAL, emMANUAL, emDEVICESELECT, emREVCONF, emITFCONF, emUSBCONF, emSYSERR,
	emBIGDATA, emDISPLAY, emSCALE, emRUN, emSYSEND, emEND
}
internal enum eErr {
	eSystemNoError, eSystemFPInfoMismatch, eSystemScaleError, eSystemMeasureError, eSystemFPNoConnectError,
	eSystemDecodeError, eSystemConnectError, eSystemMoreUSBError, eSystemPPSError, eSystemMeasureModeNoChangeError,
	eSystemRemoteChConfirmError, eSystemNotConfirmFPError, eSystemScaleCapError, eSystemGainSettingError,
	eSystemDACSettingError, eSystemInterfaceSettingError, eSystemFunctionSettingError, eSystemDevSetError1,
	eSystemDevSetError2, eSystemDevSetError3, eSystemDevSetError4, eSystemDevSetError5, eSystemDevSetError6,
	eSystemMeasSetError, eSystemUnknownError
}
internal enum eMeasureMode {
	eMoveAB, eStatic1, eStatic2, eStatic3, eStatic4
}
internal enum eSps {
	e10000_sps, e5000_sps, e2500_sps, e1000_sps, e500_sps, e250_sps
}
