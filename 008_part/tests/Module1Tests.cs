using System;
using System.Diagnostics;
using System.Runtime.InteropServices;
using System.Threading;
using Xunit;

/// <summary>
/// Module1 called as the host calls it (see Program), over 002 and 005 against the FTD2XX_NET
/// stand-in's controller. One class, so the tests take turns at the one controller.
/// </summary>
public unsafe class Module1Tests {
	const string Plugged = "FTD2XX_STANDIN_CONTROLLER";

	static eSystemStatus WaitWhile(dalriZoAPIWrapper* w, eSystemStatus busy) {
		Stopwatch sw = Stopwatch.StartNew();
		while (Module1.GetSystemStatus(w) == busy && sw.ElapsedMilliseconds < 30000) Thread.Sleep(10);
		return Module1.GetSystemStatus(w);
	}

	static bool Connected(dalriZoAPIWrapper* w) {
		Environment.SetEnvironmentVariable(Plugged, "1");
		Module1.Create(w);
		return Module1.Connect(w) && WaitWhile(w, eSystemStatus.emMANUAL) == eSystemStatus.emDEVICESELECT;
	}

	static void Finish(dalriZoAPIWrapper* w) {
		Module1.StopLoop(w);
		Module1.Disconnect(w);
		Module1.Destroy(w);
	}

	static string Text(sbyte* text) {
		return new string(text);
	}

	static string Owned(sbyte* text) {
		string s = new string(text);
		Marshal.FreeHGlobal((IntPtr)text);
		return s;
	}

	[Fact]
	public void Connect_ReadsControllerPlatesAndVersions() {
		dalriZoAPIWrapper wrapper;
		dalriZoAPIWrapper* w = &wrapper;
		sbyte* text = stackalloc sbyte[64];
		try {
			Assert.True(Connected(w));
			Assert.Equal(2, Module1.GetCount(w));
			Assert.Equal(7001, Module1.GetRemoteSerial(w));
			Module1.GetRemoteVersion(w, text, 64);
			Assert.Equal("3.3.0", Text(text));
			Assert.Equal(102, Module1.GetFPSerial(w, 1));
			Module1.GetFPVersion(w, 1, text, 64);
			Assert.Equal("Ver.2.0.0", Text(text));
			Module1.GetFPType(w, 0, text, 64);
			Assert.NotEqual("", Text(text));
			Assert.NotEqual("", Owned(Module1.GetDeviceDriverVersion(w)));
			Assert.NotEqual("", Owned(Module1.GetFTDLLVersion(w)));
		} finally {
			Finish(w);
		}
	}

	[Fact]
	public void Measure_ModeRateRangeZeroStartDataStop() {
		dalriZoAPIWrapper wrapper;
		dalriZoAPIWrapper* w = &wrapper;
		try {
			Assert.True(Connected(w));
			Assert.Equal(0, Module1.SetMeasureMode(w, eMeasureMode.eStatic3));
			Assert.Equal(0, Module1.SetFreq(w, eSps.e10000_sps));
			Assert.Equal(0, Module1.SetRange(w, eRng.eRng5V));
			Assert.True(Module1.Zero(w));
			Assert.Equal(eSystemStatus.emDEVICESELECT, WaitWhile(w, eSystemStatus.emSCALE));
			Assert.True(Module1.Start(w));
			Stopwatch sw = Stopwatch.StartNew();
			while (Module1.GetDataCount(w) == 0 && sw.ElapsedMilliseconds < 10000) Thread.Sleep(10);
			// 8 channels of 2 bytes per plate and sample.
			int size = 16 * Module1.GetCount(w) * Module1.GetMatome(w);
			byte[] block = new byte[size];
			for (int i = 0; i < size; i++) block[i] = 0xFF;
			fixed (byte* b = block) Assert.True(Module1.GetData(w, (sbyte*)b, size));
			Assert.Contains(block, x => x != 0xFF);
			Module1.StopMeasure(w);
			Assert.Equal(eSystemStatus.emDEVICESELECT, WaitWhile(w, eSystemStatus.emITFCONF));
			Assert.Equal(0, Module1.GetSystemErrorCount(w));
		} finally {
			Finish(w);
		}
	}

	[Fact]
	public void Calibration_SetReadBackAndStore() {
		dalriZoAPIWrapper wrapper;
		dalriZoAPIWrapper* w = &wrapper;
		try {
			Assert.True(Connected(w));
			Assert.Equal(0, Module1.SetFPTrigLevel(w, 12.5f, 0, eChOut.eChOutNeg10_10V));
			Assert.Equal(0, Module1.SetFPA(w, 0, 3.5f));
			Assert.Equal(0, Module1.SetFPB(w, 0, -0.5f));
			Assert.Equal(0, Module1.SetFPAz0(w, 0, 0.125f));
			Assert.Equal(12.5f, Module1.GetFPTrigLevel(w, 0, eChOut.eChOutNeg10_10V));
			Assert.Equal(3.5f, Module1.GetFPA(w, 0));
			Assert.Equal(-0.5f, Module1.GetFPB(w, 0));
			Assert.Equal(0.125f, Module1.GetFPAz0(w, 0));
			Assert.True(Module1.GetFPFullScale(w, 0, eRng.eRngAUTO, eChOut.eChOutNeg10_10V) > 0);
			Assert.True(Module1.FPGainRec(w, 0));
			Assert.True(Module1.FPDACRec(w, 0));
			Assert.True(Module1.FPItfRec(w, 0));
		} finally {
			Finish(w);
		}
	}

	[Fact]
	public void Errors_AreReadFromControllerPlatesAndLibrary() {
		dalriZoAPIWrapper wrapper;
		dalriZoAPIWrapper* w = &wrapper;
		sbyte* text = stackalloc sbyte[64];
		try {
			Assert.True(Connected(w));
			Assert.True(Module1.GetRmtAllError(w));
			Assert.Equal(0, Module1.GetRmtErrorCount(w));
			Module1.GetRmtError(w, text, 64);
			Assert.Equal("NO_ERROR", Text(text));
			Assert.True(Module1.GetFPAllError(w, 1));
			Assert.Equal(0, Module1.GetFPErrorCount(w, 1));
			Module1.GetFPError(w, 1, text, 64);
			Assert.Equal("NO_ERROR", Text(text));
			// A plate index past the last: 0, and the library's INDEX_ERROR in the host's numbering.
			Assert.Equal(0, Module1.GetFPSerial(w, 2));
			Assert.Equal(1, Module1.GetSystemErrorCount(w));
			Assert.Equal(eErr.eSystemDACSettingError, Module1.GetSystemError(w));
		} finally {
			Finish(w);
		}
	}

	[Fact]
	public void Connect_WithNoController_ReportsNoRemote() {
		dalriZoAPIWrapper wrapper;
		dalriZoAPIWrapper* w = &wrapper;
		Environment.SetEnvironmentVariable(Plugged, null);
		Module1.Create(w);
		try {
			Assert.True(Module1.Connect(w));
			// The library's NO_RMT and SEARCH_ERROR, in the host's numbering.
			Assert.Equal(eSystemStatus.emNORMAL, WaitWhile(w, eSystemStatus.emMANUAL));
			Assert.Equal(eErr.eSystemFPInfoMismatch, Module1.GetSystemError(w));
		} finally {
			Finish(w);
		}
	}

	[Fact]
	public void Settings_WithNoMapping_AreRefused() {
		dalriZoAPIWrapper wrapper;
		dalriZoAPIWrapper* w = &wrapper;
		Module1.Create(w);
		try {
			Assert.Equal(-1, Module1.SetMeasureMode(w, (eMeasureMode)9));
			Assert.Equal(-1, Module1.SetFreq(w, (eSps)9));
			Assert.Equal(-1, Module1.SetRange(w, (eRng)9));
			Assert.Equal(-1f, Module1.GetFPTrigLevel(w, 0, (eChOut)9));
			Assert.Equal(0, Module1.GetSystemErrorCount(w));
		} finally {
			Finish(w);
		}
	}
}
