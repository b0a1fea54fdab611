/*
 * Each test calls Module1 the way the host does, on a pointer to a wrapper that lives on the
 * stack. Run switches the controller on or off through an environment variable, creates the
 * wrapper, runs one job, and always stops the loop, disconnects and destroys. Connected counts
 * only when Connect succeeds and the status, once out of emMANUAL, is emDEVICESELECT. Setters
 * return 0 on success and -1 for a value they refuse, while actions return a bool.
 */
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
	/// <summary>
	/// A dedicated delegate is needed because pointer types cannot be generic type arguments, so
	/// Action&lt;T&gt; cannot take the wrapper pointer.
	/// </summary>
	delegate void Job(dalriZoAPIWrapper* w);

	// Creates a wrapper, with the stand-in's controller plugged in or not, runs the job on it and
	// ends as the host does (the loop thread is a foreground thread).
	static void Run(bool plugged, Job job) {
		dalriZoAPIWrapper wrapper;
		// The wrapper is a local of Run, so the pointer is valid only while Run is running and a
		// job must not keep it.
		dalriZoAPIWrapper* w = &wrapper;
		// Setting the variable to null removes it, which leaves no controller plugged in for that
		// test.
		Environment.SetEnvironmentVariable("FTD2XX_STANDIN_CONTROLLER", plugged ? "1" : null);
		Module1.Create(w);
		try {
			job(w);
		} finally {
			// Runs even when an assertion throws, so the loop thread is stopped and does not keep
			// the test process alive.
			Module1.StopLoop(w);
			Module1.Disconnect(w);
			Module1.Destroy(w);
		}
	}

	static bool Connected(dalriZoAPIWrapper* w) {
		// A successful Connect is not enough: the search can end in a status other than
		// emDEVICESELECT, or still be in emMANUAL after WaitWhile's 30-second limit.
		return Module1.Connect(w) && Program.WaitWhile(w, eSystemStatus.emMANUAL) == eSystemStatus.emDEVICESELECT;
	}

	/// <summary>
	/// For the calls that hand back a newly allocated string, the text is copied first and the
	/// buffer then freed with FreeHGlobal.
	/// </summary>
	static string Owned(sbyte* text) {
		string s = new string(text);
		Marshal.FreeHGlobal((IntPtr)text);
		return s;
	}

	[Fact]
	public void Connect_ReadsControllerPlatesAndVersions() {
		Run(true, w => {
			sbyte* text = stackalloc sbyte[64];
			Assert.True(Connected(w));
			Assert.Equal(2, Module1.GetCount(w));
			Assert.Equal(7001, Module1.GetRemoteSerial(w));
			Module1.GetRemoteVersion(w, text, 64);
			Assert.Equal("3.3.0", new string(text));
			Assert.Equal(102, Module1.GetFPSerial(w, 1));
			Module1.GetFPVersion(w, 1, text, 64);
			Assert.Equal("Ver.2.0.0", new string(text));
			Module1.GetFPType(w, 0, text, 64);
			// The plate type text is checked only for being non-empty.
			Assert.NotEqual("", new string(text));
			Assert.NotEqual("", Owned(Module1.GetDeviceDriverVersion(w)));
			Assert.NotEqual("", Owned(Module1.GetFTDLLVersion(w)));
		});
	}

	[Fact]
	public void Measure_ModeRateRangeZeroStartDataStop() {
		Run(true, w => {
			Assert.True(Connected(w));
			Assert.Equal(0, Module1.SetMeasureMode(w, eMeasureMode.eStatic3));
			Assert.Equal(0, Module1.SetFreq(w, eSps.e10000_sps));
			Assert.Equal(0, Module1.SetRange(w, eRng.eRng5V));
			Assert.True(Module1.Zero(w));
			Assert.Equal(eSystemStatus.emDEVICESELECT, Program.WaitWhile(w, eSystemStatus.emSCALE));
			Assert.True(Module1.Start(w));
			Stopwatch sw = Stopwatch.StartNew();
			while (Module1.GetDataCount(w) == 0 && sw.ElapsedMilliseconds < 10000) Thread.Sleep(10);
			// 8 channels of 2 bytes per plate and sample.
			int size = 16 * Module1.GetCount(w) * Module1.GetMatome(w);
			byte[] block = new byte[size];
			// Pre-filled with 0xFF so that a changed byte proves GetData wrote into the buffer.
			for (int i = 0; i < size; i++) block[i] = 0xFF;
			fixed (byte* b = block) Assert.True(Module1.GetData(w, (sbyte*)b, size));
			Assert.Contains(block, x => x != 0xFF);
			Module1.StopMeasure(w);
			// After StopMeasure the status passes through emITFCONF before returning to
			// emDEVICESELECT.
			Assert.Equal(eSystemStatus.emDEVICESELECT, Program.WaitWhile(w, eSystemStatus.emITFCONF));
			Assert.Equal(0, Module1.GetSystemErrorCount(w));
		});
	}

	[Fact]
	public void Calibration_SetReadBackAndStore() {
		Run(true, w => {
			Assert.True(Connected(w));
			// 12.5, 3.5, -0.5 and 0.125 are exact in float, so reading them back can be compared
			// with Equal.
			Assert.Equal(0, Module1.SetFPTrigLevel(w, 12.5f, 0, eChOut.eChOutNeg10_10V));
			Assert.Equal(0, Module1.SetFPA(w, 0, 3.5f));
			Assert.Equal(0, Module1.SetFPB(w, 0, -0.5f));
			Assert.Equal(0, Module1.SetFPAz0(w, 0, 0.125f));
			Assert.Equal(12.5f, Module1.GetFPTrigLevel(w, 0, eChOut.eChOutNeg10_10V));
			Assert.Equal(3.5f, Module1.GetFPA(w, 0));
			Assert.Equal(-0.5f, Module1.GetFPB(w, 0));
			Assert.Equal(0.125f, Module1.GetFPAz0(w, 0));
			// Full scale depends on the plate, so only its sign is checked.
			Assert.True(Module1.GetFPFullScale(w, 0, eRng.eRngAUTO, eChOut.eChOutNeg10_10V) > 0);
			// Each stores plate 0's gain, DAC or interface settings and must report success.
			Assert.True(Module1.FPGainRec(w, 0));
			Assert.True(Module1.FPDACRec(w, 0));
			Assert.True(Module1.FPItfRec(w, 0));
		});
	}

	[Fact]
	public void Errors_AreReadFromControllerPlatesAndLibrary() {
		Run(true, w => {
			sbyte* text = stackalloc sbyte[64];
			Assert.True(Connected(w));
			Assert.True(Module1.GetRmtAllError(w));
			Assert.Equal(0, Module1.GetRmtErrorCount(w));
			Module1.GetRmtError(w, text, 64);
			Assert.Equal("NO_ERROR", new string(text));
			Assert.True(Module1.GetFPAllError(w, 1));
			Assert.Equal(0, Module1.GetFPErrorCount(w, 1));
			Module1.GetFPError(w, 1, text, 64);
			Assert.Equal("NO_ERROR", new string(text));
			// A plate index past the last: 0, and the library's INDEX_ERROR in the host's numbering.
			Assert.Equal(0, Module1.GetFPSerial(w, 2));
			// That single out-of-range call is the only thing in the system error list.
			Assert.Equal(1, Module1.GetSystemErrorCount(w));
			Assert.Equal(eErr.eSystemDACSettingError, Module1.GetSystemError(w));
		});
	}

	[Fact]
	public void Connect_WithNoController_ReportsNoRemote() {
		Run(false, w => {
			Assert.True(Module1.Connect(w));
			// The library's NO_RMT and SEARCH_ERROR, in the host's numbering.
			Assert.Equal(eSystemStatus.emNORMAL, Program.WaitWhile(w, eSystemStatus.emMANUAL));
			Assert.Equal(eErr.eSystemFPInfoMismatch, Module1.GetSystemError(w));
		});
	}

	[Fact]
	public void Settings_WithNoMapping_AreRefused() {
		Run(false, w => {
			// 9 is outside every one of these enums, so no mapping exists and each setter returns
			// -1.
			Assert.Equal(-1, Module1.SetMeasureMode(w, (eMeasureMode)9));
			Assert.Equal(-1, Module1.SetFreq(w, (eSps)9));
			Assert.Equal(-1, Module1.SetRange(w, (eRng)9));
			Assert.Equal(-1f, Module1.GetFPTrigLevel(w, 0, (eChOut)9));
			// Refused values add nothing to the system error list, unlike the out-of-range plate
			// index.
			Assert.Equal(0, Module1.GetSystemErrorCount(w));
		});
	}
}
