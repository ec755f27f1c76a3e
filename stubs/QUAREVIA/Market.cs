// Stand-in for the platform's API engine: the market that its data and order servers would serve,
// read from the plain data file market.txt beside the library, and the deterministic price walk.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace QUAREVIA
{
	internal sealed partial class Market
	{
		private readonly Dictionary<string, List<string[]>> m_Rows = new Dictionary<string, List<string[]>>();

		internal static readonly TimeZoneInfo CentralTime = FindCentralTime();

		/// <summary>
		/// Reads market.txt: one record a line, "kind|field|field...", blank lines and lines
		/// starting with # left out.
		/// </summary>
		internal static Market Load()
		{
			var market = new Market();
			string path = Path.Combine(Path.GetDirectoryName(typeof(Market).Assembly.Location), "market.txt");
			foreach (string line in File.ReadAllLines(path))
			{
				string text = line.Trim();
				if (text.Length == 0 || text.StartsWith("#"))
					continue;
				string[] fields = text.Split('|').Select(f => f.Trim()).ToArray();
				if (!market.m_Rows.TryGetValue(fields[0], out List<string[]> rows))
					market.m_Rows[fields[0]] = rows = new List<string[]>();
				rows.Add(fields.Skip(1).ToArray());
			}
			return market;
		}

		/// <summary>The records of one kind, each without its kind field, in file order.</summary>
		internal IReadOnlyList<string[]> Rows(string kind)
		{
			return m_Rows.TryGetValue(kind, out List<string[]> rows) ? rows : new List<string[]>();
		}

		/// <summary>
		/// The price of a walk seeded by the name at a step (a minute, a tick number...): the same
		/// name and step always give the same price, on a multiple of the tick size.
		/// </summary>
		internal static double Price(string seed, double basePrice, double tickSize, long step)
		{
			int h = Seed(seed);
			double phase = (h & 0xFFFF) / 65536.0 * 2 * Math.PI;
			double wave = 0.02 * Math.Sin(step / 97.0 + phase) + 0.008 * Math.Sin(step / 13.0 + 2 * phase);
			double noise = (Noise(h, step) - 0.5) * 0.004;
			double ticks = Math.Round(basePrice * (1 + wave + noise) / tickSize);
			return Math.Round(Math.Max(1, ticks) * tickSize, 10);
		}

		/// <summary>A number in [0, 1) fixed by the seed and the step.</summary>
		internal static double Noise(int seed, long step)
		{
			unchecked
			{
				ulong x = (ulong)seed * 0x9E3779B97F4A7C15UL ^ (ulong)step * 0xBF58476D1CE4E5B9UL;
				x ^= x >> 31;
				x *= 0x94D049BB133111EBUL;
				x ^= x >> 29;
				return (x >> 11) / (double)(1UL << 53);
			}
		}

		/// <summary>A hash of the text that is the same in every run.</summary>
		internal static int Seed(string text)
		{
			unchecked
			{
				int h = 17;
				foreach (char c in text ?? "")
					h = h * 31 + c;
				return h & 0x7FFFFFFF;
			}
		}

		private static TimeZoneInfo FindCentralTime()
		{
			foreach (string id in new[] { "America/Chicago", "Central Standard Time" })
			{
				try
				{
					return TimeZoneInfo.FindSystemTimeZoneById(id);
				}
				catch (Exception)
				{
				}
			}
			return TimeZoneInfo.CreateCustomTimeZone("Central", TimeSpan.FromHours(-6), "Central", "Central");
		}
	}
}
