// Stand-in for the force-plate controller on the far side of the FTDI USB link (part of the
// FTD2XX_NET stand-in): it answers the ASCII command lines 002_DalrizoFP sends, in the form 002
// reads, and streams the binary data blocks 002 takes while measuring. Two plates, each with a
// simulated load that ZERO tares: 101 of firmware 4.4.0 (12 input channels, current output, 6x12
// and zero tuning; its modes read as off, but 6x12, which it switches) and 102 of firmware 2.0.0
// (8 input channels).
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.Linq;

namespace FTD2XX_NET
{
    class Controller
    {
        string state = "IDLE";
        readonly Stopwatch clock = new Stopwatch();
        readonly List<string> errors = new List<string>();
        readonly List<Plate> plates = new List<Plate> { new Plate(101, 1000, "4.4.0"), new Plate(102, 2000, "2.0.0") };
        // Settable controller values: "NAME" reads NAME_value, "NAME_value" sets it.
        static readonly string[] names = { "SERIAL", "REV", "SPS", "RANGE", "FPSTART", "FPEND", "FPMAX", "ND_FROM", "ND_TO", "TIMER" };
        readonly Dictionary<string, string> values = new Dictionary<string, string>
        {
            { "SERIAL", "7001" }, { "REV", "A" }, { "SPS", "1K" }, { "RANGE", "3kN" }, { "FPSTART", "1" },
            { "FPEND", "2" }, { "FPMAX", "2" }, { "ND_FROM", "1" }, { "ND_TO", "2" }, { "TIMER", "1" },
        };

        // Measuring: channels per sample, blocks asked for and sent. Each block holds 100 samples
        // per plate: 120/240 Hz need every plate at firmware 4.1.0, and plate 102 is 2.0.0.
        const int Samples = 100;
        int channels, requested, sent;
        double blockMs;

        public string Serial => values["SERIAL"];

        public string Command(string cmd)
        {
            if (state == "ZERO" && clock.ElapsedMilliseconds >= 300) state = "IDLE";
            if (cmd.StartsWith("FP_")) return PlateCommand(cmd);
            switch (cmd)
            {
                case "STATE": return state;
                case "VER": return "VER_3.3.0";
                case "FPCOUNT": return "FPCOUNT_" + plates.Count;
                case "ERROR": return Pop(errors);
                case "STOP": state = "IDLE"; requested = 0; return null;
                case "DT": requested++; return null;
                case "START": return Begin("MEASURE", 6);
                case "EXT": return Begin("EXT", 6);
                case "LEVEL": return Begin("LEVEL", 6);
                case "MODE8AX": return Begin("8AX", 8);
                case "MODE12AX": return Begin("12AX", 12);
                case "MODE_NOW": return Begin("MEASURE", 6);
                case "ZERO":
                    foreach (Plate p in plates) p.Tare = p.Load;
                    state = "ZERO";
                    clock.Restart();
                    return null;
            }
            if (cmd.StartsWith("FPSERIAL_") && int.TryParse(cmd.Substring(9), out int i) && i >= 0 && i < plates.Count)
                return cmd + "_" + plates[i].Serial;
            foreach (string name in names)
            {
                string reply = name == "REV" ? "REVISION" : name;
                if (cmd == name) return reply + "_" + values[name];
                if (cmd.StartsWith(name + "_"))
                {
                    values[name] = cmd.Substring(name.Length + 1);
                    return name == "RANGE" ? null : reply + "_OK";
                }
            }
            return Unknown(errors, cmd);
        }

        string Begin(string measuring, int channelCount)
        {
            string sps = values["SPS"];
            double rate = sps.EndsWith("K") ? double.Parse(sps.TrimEnd('K'), CultureInfo.InvariantCulture) * 1000 : double.Parse(sps, CultureInfo.InvariantCulture);
            state = measuring;
            channels = channelCount;
            blockMs = Samples * 1000.0 / rate;
            requested = 1;
            sent = 0;
            clock.Restart();
            return null;
        }

        // Adds each block asked for once its samples are taken: plate by plate, sample by sample,
        // channels as 16-bit little-endian values.
        public void Stream(List<byte> rx)
        {
            while (requested > 0 && clock.Elapsed.TotalMilliseconds >= (sent + 1) * blockMs)
            {
                foreach (Plate p in plates)
                    for (int s = 0; s < Samples; s++)
                        for (int c = 0; c < channels; c++)
                        {
                            short v = p.Output(c, channels);
                            rx.Add((byte)v);
                            rx.Add((byte)(v >> 8));
                        }
                sent++;
                requested--;
            }
        }

        int RangeIndex => Array.IndexOf(new[] { "3kN", "6kN", "10kN" }, values["RANGE"]);

        string PlateCommand(string cmd)
        {
            Plate p = cmd.Length > 8 && int.TryParse(cmd.Substring(3, 4), out int serial) ? plates.FirstOrDefault(x => x.Serial == serial) : null;
            if (p == null) return Unknown(errors, cmd);
            cmd = cmd.Substring(8);
            switch (cmd)
            {
                case "VERSION": return "Ver." + p.Version;
                case "ERROR": return Pop(p.Errors);
                // Modes 002 reads from plates of later firmware: off, but 6x12, which switches.
                case "GET_8X8ENABLE": return "8X8_DISABLE";
                case "GET_12CH_ENABLE": return "12CH_DISABLE";
                case "GET_OUTMODE": return "OUTMODE_VOLTAGE";
                case "GET_STARTUP": return "SUP_SLEEP";
                case "GET_OLD": return "OLD_0";
                case "GET_CALCMODE": return "CALCMODE_0";
                case "GET_6X12ENABLE": return p.Is6x12 ? "6X12_ENABLE" : "6X12_DISABLE";
                case "SET_6X12ENABLE_ON": case "SET_6X12ENABLE_OFF": p.Is6x12 = cmd.EndsWith("_ON"); return "SET_6X12ENABLE_OK";
                case "TRIG_TEST_ON": case "TRIG_TEST_OFF": return cmd + "_OK";
                case "GET_AZ0ENABLE": return p.Az0Enable ? "AZ0_ENABLE" : "AZ0_DISABLE";
                case "SET_AZ0ENABLE_ON": case "SET_AZ0ENABLE_OFF": p.Az0Enable = cmd.EndsWith("_ON"); return "SET_AZ0ENABLE_OK";
                case "LIMIT": return p.Limited ? "LIMIT_ON" : "LIMIT_OFF";
                case "LIMIT_ON": case "LIMIT_OFF": p.Limited = cmd == "LIMIT_ON"; return cmd + "_OK";
                // Storing to flash: this unit keeps its values while the process runs.
                case "IA_GAIN_REC": return "GAIN_REC_OK";
                case "DAC_RECDATA": case "RECCOEF": return cmd + "_OK";
            }
            if (cmd.StartsWith("SERIAL_") && int.TryParse(cmd.Substring(7), out int n))
            {
                p.Serial = n;
                return "SERIAL_OK";
            }
            // Amplifier gains: GET_IA_GAIN_r gives range r's 12 first- then 12 second-stage gains;
            // IA_GAIN_1ST_ch_v / IA_GAIN_2ND_ch_v set one channel of the current range.
            string[] a = cmd.Split('_');
            if (cmd.StartsWith("GET_IA_GAIN_") && a.Length == 4 && int.TryParse(a[3], out int r) && r >= 1 && r <= 3)
                return "IA_GAIN_" + r + "_" + string.Join(",", p.Gain, (r - 1) * 24, 24);
            if (cmd.StartsWith("IA_GAIN_") && a.Length == 5 && (a[2] == "1ST" || a[2] == "2ND") && int.TryParse(a[3], out int ch) && ch >= 1 && ch <= 12)
            {
                p.Gain[RangeIndex * 24 + (a[2] == "1ST" ? 0 : 12) + ch - 1] = a[4];
                return "GAIN_" + a[2] + "_OK";
            }
            foreach (Table t in p.Tables)
            {
                string reply = t.Answer(cmd);
                if (reply != null) return reply;
            }
            return Unknown(p.Errors, cmd);
        }

        static string Pop(List<string> list)
        {
            if (list.Count == 0) return "NO_ERROR";
            string e = list[0];
            list.RemoveAt(0);
            return e;
        }

        static string Unknown(List<string> list, string cmd)
        {
            list.Add("UNKNOWN_COMMAND_" + cmd);
            return "UNKNOWN_COMMAND";
        }
    }

    class Plate
    {
        public int Serial, Tare;
        public readonly int Load;
        public readonly string Version;
        public bool Az0Enable, Limited, Is6x12;
        public readonly string[] Gain = Enumerable.Repeat("1", 3 * 24).ToArray();
        public readonly List<string> Errors = new List<string>();
        public readonly List<Table> Tables = new List<Table>
        {
            new Table("GETREV", "REV_", "SETREV_", "REV_OK", 1, 0, 0, "A"),
            new Table("TYPE", "TYPE_", "TYPE_", "TYPE_OK", 1, 0, 0, "STANDARD"),
            new Table("DAC_OFFSET", "DAC_OFFSET_", "DAC_OFFSET_", "DAC_OFFSET_OK", 12, 0, 1, "4096"),
            new Table("DAC_GAIN", "DAC_GAIN_", "DAC_GAIN_", "DAC_GAIN_OK", 12, 0, 1, "32768"),
            new Table("GETTRIG", "TRIG_", "SETTRIG_", "SETTRIG_OK", 6, 0, 1, "10"),
            new Table("GETFS", "FS_", "SETFS_", "SETFS_OK", 18, 6, 1, "3000"),
            new Table("GETTPRF", "TPRF_", "SETTPRF_", "SETTPRF_OK", 6, 0, 1, "1"),
            new Table("GET_A", "A_", "SET_A_", "SET_A_OK", 1, 0, 0, "1"),
            new Table("GET_B", "B_", "SET_B_", "SET_B_OK", 1, 0, 0, "0"),
            new Table("GET_AZ0", "AZ0_", "SET_AZ0_", "SET_AZ0_OK", 1, 0, 0, "0"),
            new Table("GETPLIMIT", "PLIMIT_", "SETPLIMIT_", "SETPLIMIT_OK", 1, 0, 0, "32767"),
            new Table("GETNLIMIT", "NLIMIT_", "SETNLIMIT_", "SETNLIMIT_OK", 1, 0, 0, "-32768"),
            new Table("GETAVE", "AVE_", "SETAVE_", "SETAVE_OK", 1, 0, 0, "1"),
        };

        public Plate(int serial, int load, string version)
        {
            Serial = serial;
            Load = load;
            Version = version;
            // Firmware 4.4.0 has 12 inputs, 64 coefficients a range (8x8) and 6 more DAC zeros for
            // current output; Prf comes a range at a time. It adds the four 3x3 tables, the 6x12 one
            // and zero tuning by range and input 0-11.
            bool v4 = version == "4.4.0";
            int coef = v4 ? 64 : 36;
            Tables.Add(new Table("GETZERO", "ZERO_", "SETZERO_", "SETZERO_OK", v4 ? 12 : 6, 0, 1, "0"));
            Tables.Add(new Table("GETCOEF_", "COEF_", "SETCOEF_", "SETCOEF_OK", 3 * coef, coef, 0, "0"));
            Tables.Add(new Table("GETNPU", "NPU_", "SETNPU_", "SETNPU_OK", v4 ? 12 : 8, 0, 1, "0"));
            if (!v4)
            {
                Tables.Add(new Table("GETPRF", "PRF_", "SETPRF_", "SETPRF_OK", 24, 8, 1, "1"));
                return;
            }
            for (int r = 1; r <= 3; r++)
                Tables.Add(new Table("GETPRF_R" + r, "PRF_R" + r + "_", "SETPRF_" + r + "_", "SETPRF_OK", 12, 0, 1, "1"));
            for (int k = 1; k <= 4; k++)
                Tables.Add(new Table("GETITF_" + k + "_", "ITF_" + k + "_", "SETITF_" + k + "_", "SETITF_" + k + "_OK", 3 * 9, 9, 0, "0"));
            Tables.Add(new Table("GETITF_6X12_", "ITF_6X12_", "SETITF_6X12_", "SETITF_6X12_OK", 3 * 72, 72, 0, "0"));
            Tables.Add(new Table("GET_ZEROTUNING_", "ZEROTUNING_", "SET_ZEROTUNING_", "SET_ZEROTUNING_OK", 3 * 12, 12, 0, "0"));
        }

        // The load sits on Fz, or spread over Z1..Z4 (inputs 4 to 7) when raw inputs are sent.
        public short Output(int c, int channels)
        {
            int net = Load - Tare;
            if (channels == 6) return (short)(c == 2 ? net : 0);
            return (short)(c >= 4 && c <= 7 ? net / 4 : 0);
        }
    }

    // One table of plate values kept as the text sent. Get alone reads all of it (prefix + values
    // by commas); Get ending in "_" reads one value at [range_]index. Set[range_][index_]value writes one.
    class Table
    {
        readonly string get, prefix, set, ok;
        readonly int width, first;
        public readonly string[] Values;

        public Table(string get, string prefix, string set, string ok, int size, int width, int first, string value)
        {
            this.get = get; this.prefix = prefix; this.set = set; this.ok = ok;
            this.width = width; this.first = first;
            Values = Enumerable.Repeat(value, size).ToArray();
        }

        public string Answer(string cmd)
        {
            if (cmd == get) return prefix + string.Join(",", Values);
            if (get.EndsWith("_") && cmd.StartsWith(get))
            {
                int i = Index(cmd.Substring(get.Length).Split('_'));
                return i < 0 ? null : prefix + Values[i];
            }
            if (!cmd.StartsWith(set)) return null;
            string[] args = cmd.Substring(set.Length).Split('_');
            int j = Index(args.Take(args.Length - 1).ToArray());
            if (j < 0) return null;
            Values[j] = args[args.Length - 1];
            return ok;
        }

        int Index(string[] args)
        {
            int count = width > 0 ? 2 : Values.Length > 1 ? 1 : 0;
            if (args.Length != count || !args.All(x => int.TryParse(x, out _))) return -1;
            int[] n = args.Select(int.Parse).ToArray();
            int i = count == 2 ? (n[0] - 1) * width + n[1] - first : count == 1 ? n[0] - first : 0;
            return count == 2 && (n[1] - first < 0 || n[1] - first >= width) || i < 0 || i >= Values.Length ? -1 : i;
        }
    }
}
