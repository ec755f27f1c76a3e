// Stand-in for the platform's API engine: the instruments of its market, from the market file's
// "instrument" records, and how a symbol resolves to one of them.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace QUAREVIA
{
	/// <summary>
	/// One instrument: full name, commodity, type (eInstrumentType), description, currency, tick
	/// size, tick value, base price, exchange, expiration date (yyyy-MM-dd or -), strike (or -),
	/// sessions collection (the market's "session" records).
	/// </summary>
	internal sealed class MarketInstrument
	{
		internal MarketInstrument(string[] f)
		{
			FullName = f[0];
			Commodity = f[1];
			Type = (eInstrumentType)Enum.Parse(typeof(eInstrumentType), f[2]);
			Description = f[3];
			Currency = f[4];
			TickSize = double.Parse(f[5], CultureInfo.InvariantCulture);
			TickValue = double.Parse(f[6], CultureInfo.InvariantCulture);
			BasePrice = double.Parse(f[7], CultureInfo.InvariantCulture);
			Exchange = f[8];
			Expiration = f[9] == "-" ? CQGCELClass.InvalidDate : DateTime.ParseExact(f[9], "yyyy-MM-dd", CultureInfo.InvariantCulture);
			Strike = f[10] == "-" ? CQGCELClass.InvalidDouble : double.Parse(f[10], CultureInfo.InvariantCulture);
			SessionsName = f[11];
		}

		internal string FullName { get; }
		internal string Commodity { get; }
		internal eInstrumentType Type { get; }
		internal string Description { get; }
		internal string Currency { get; }
		internal double TickSize { get; }
		internal double TickValue { get; }
		internal double BasePrice { get; }
		internal string Exchange { get; }
		internal DateTime Expiration { get; }
		internal double Strike { get; }
		internal string SessionsName { get; }

		/// <summary>The instrument's price at a step of its walk (a minute, a tick number...).</summary>
		internal double PriceAt(long step) => Market.Price(FullName, BasePrice, TickSize, step);

		/// <summary>Whether the history server sends the instrument's bar at that step of its walk late (one bar in eight).</summary>
		internal bool SendsLate(long step) => Market.Noise(Market.Seed(FullName), step) < 0.125;
	}

	internal sealed partial class Market
	{
		private List<MarketInstrument> m_Instruments;

		/// <summary>The market file's instruments, in file order, read once.</summary>
		internal IReadOnlyList<MarketInstrument> Instruments => m_Instruments ?? (m_Instruments = Rows("instrument").Select(r => new MarketInstrument(r)).ToList());

		/// <summary>
		/// The instrument a symbol names: its full name, or its commodity (the first instrument of
		/// the commodity in the file, the front contract). Null for a symbol the market doesn't know.
		/// </summary>
		internal MarketInstrument FindInstrument(string symbol)
		{
			if (string.IsNullOrWhiteSpace(symbol))
				return null;
			string s = symbol.Trim().ToUpperInvariant();
			return Instruments.FirstOrDefault(i => i.FullName.ToUpperInvariant() == s) ?? Instruments.FirstOrDefault(i => i.Commodity.ToUpperInvariant() == s);
		}
	}
}
