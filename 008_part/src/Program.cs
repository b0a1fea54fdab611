/// <summary>
/// Plays the native host's part (the engine's force-plate plug-in, not in the tree): it drives
/// Module1 as that host does. Against the FTD2XX_NET stand-in's controller:
/// FTD2XX_STANDIN_CONTROLLER=1 xvfb-run -a mono part.exe
/// </summary>
internal static class Program {
	static unsafe int Main() {
		dalriZoAPIWrapper wrapper;
		dalriZoAPIWrapper* w = &wrapper;
		sbyte* text = stackalloc sbyte[64];
		Module1.Create(w);
		Module1.Connect(w);
		// Connect only starts the search; emMANUAL is the library's SEARCH, emDEVICESELECT its IDLE.
		eSystemStatus status = WaitWhile(w, eSystemStatus.emMANUAL);
		if (status == eSystemStatus.emDEVICESELECT) {
			Module1.GetRemoteVersion(w, text, 64);
			System.Console.WriteLine("controller " + Module1.GetRemoteSerial(w) + " version " + new string(text) + ", " + Module1.GetCount(w) + " plates");
			Module1.SetMeasureMode(w, eMeasureMode.eMoveAB);
			Module1.SetFreq(w, eSps.e1000_sps);
			Module1.Start(w);
			int size = 12 * Module1.GetCount(w) * Module1.GetMatome(w);
			byte[] block = new byte[size];
			for (int n = 0; n < 3; n++) {
				while (Module1.GetDataCount(w) == 0) System.Threading.Thread.Sleep(10);
				fixed (byte* b = block) Module1.GetData(w, (sbyte*)b, size);
				// Each plate's samples follow one another, 6 values (Fx..Mz) of 2 bytes each.
				for (int i = 0; i < Module1.GetCount(w); i++)
					System.Console.WriteLine("block " + n + " plate " + Module1.GetFPSerial(w, i) + ": Fz " + System.BitConverter.ToInt16(block, i * size / Module1.GetCount(w) + 4));
			}
			Module1.StopMeasure(w);
			status = WaitWhile(w, eSystemStatus.emREVCONF);
		}
		System.Console.WriteLine("status " + status);
		while (Module1.GetSystemErrorCount(w) > 0) System.Console.WriteLine("error " + Module1.GetSystemError(w));
		Module1.StopLoop(w);
		Module1.Disconnect(w);
		Module1.Destroy(w);
		return status == eSystemStatus.emDEVICESELECT ? 0 : 1;
	}
	internal static unsafe eSystemStatus WaitWhile(dalriZoAPIWrapper* w, eSystemStatus busy) {
		System.Diagnostics.Stopwatch sw = System.Diagnostics.Stopwatch.StartNew();
		while (Module1.GetSystemStatus(w) == busy && sw.ElapsedMilliseconds < 30000) System.Threading.Thread.Sleep(10);
		return Module1.GetSystemStatus(w);
	}
}
