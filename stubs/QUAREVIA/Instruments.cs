// Stand-in for the platform's API engine: subscribing to instruments. A symbol resolves through
// the market (Market.FindInstrument); the engine keeps each subscribed instrument in Instruments
// under its full name until it is removed.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace QUAREVIA
{
	public partial interface QUAREVIAInstrumentSubscriptionRequest
	{
		string Symbol { get; set; }
	}

	public partial class CQGCELClass
	{
		/// <summary>The code of the error answer to a symbol the market doesn't know.</summary>
		internal const int IncorrectSymbolCode = 2;

		private readonly InstrumentsCollection m_Instruments = new InstrumentsCollection();

		public QUAREVIAInstruments Instruments => m_Instruments;

		public QUAREVIAInstrumentSubscriptionRequest CreateInstrumentRequest() => new InstrumentRequest();

		/// <summary>
		/// Resolves the request's symbol and answers with InstrumentResolved: the symbol in upper
		/// case (011 and 013 compare it so) and the instrument, kept in Instruments, or no
		/// instrument and the error for a symbol the market doesn't know.
		/// </summary>
		public void SubscribeNewInstrument(QUAREVIAInstrumentSubscriptionRequest instrument_request)
		{
			string symbol = instrument_request.Symbol.ToUpperInvariant();
			Instrument instrument = Subscribe(symbol);
			instrument?.TakeOptions(instrument_request);
			QUAREVIAError error = instrument == null ? new Error(IncorrectSymbolCode, "Incorrect symbol: " + symbol) : null;
			Raise(() => InstrumentResolved?.Invoke(symbol, instrument, error));
		}

		/// <summary>The subscribed instrument a symbol names, subscribed now if it isn't; null for an unknown symbol.</summary>
		internal Instrument Subscribe(string symbol)
		{
			MarketInstrument found = Market.FindInstrument(symbol);
			if (found == null)
				return null;
			Instrument instrument = m_Instruments.Find(found.FullName);
			if (instrument == null)
			{
				instrument = new Instrument(this, found);
				m_Instruments.Add(instrument);
			}
			return instrument;
		}

		public void RemoveInstrument(QUAREVIAInstrument quarevia_instrument)
		{
			m_Instruments.Remove(quarevia_instrument);
		}

		public void RemoveAllInstruments()
		{
			m_Instruments.Clear();
		}

		private sealed partial class InstrumentRequest : QUAREVIAInstrumentSubscriptionRequest
		{
			public string Symbol { get; set; } = "";
		}
	}

	internal sealed class InstrumentsCollection : QUAREVIAInstruments
	{
		private readonly List<Instrument> m_Items = new List<Instrument>();

		public int Count => m_Items.Count;

		/// <summary>The subscribed instrument with that full name; null for any other key.</summary>
		public QUAREVIAInstrument this[string full_name] => Find(full_name);

		public IEnumerator GetEnumerator() => m_Items.GetEnumerator();

		internal Instrument Find(string fullName) => m_Items.FirstOrDefault(i => i.FullName == fullName);

		internal void Add(Instrument instrument) => m_Items.Add(instrument);

		internal void Remove(QUAREVIAInstrument instrument) => m_Items.Remove(instrument as Instrument);

		internal void Clear() => m_Items.Clear();
	}

	/// <summary>A subscribed instrument of the market.</summary>
	internal sealed partial class Instrument : QUAREVIAInstrument
	{
		internal Instrument(CQGCELClass engine, MarketInstrument market)
		{
			Engine = engine;
			Market = market;
		}

		internal CQGCELClass Engine { get; }
		internal MarketInstrument Market { get; }

		public string FullName => Market.FullName;

		/// <summary>The price with as many decimals as the tick size has.</summary>
		public string ToDisplayPrice(double correct_price)
		{
			if (!Engine.IsValid(correct_price))
				return "N/A";
			return correct_price.ToString("F" + Decimals, CultureInfo.InvariantCulture);
		}

		/// <summary>The price a display string shows; the engine's invalid marker for text that is no price.</summary>
		public double FromDisplayPrice(string display_price)
		{
			return double.TryParse(display_price, NumberStyles.Float, CultureInfo.InvariantCulture, out double price) ? price : CQGCELClass.InvalidDouble;
		}

		public double GetNearestTradeablePrice(double price_) => throw new NotSupportedException();

		public double GetTickSizeFor(double Price) => Market.TickSize;

		public double GetTickValueFor(double Price) => throw new NotSupportedException();

		private int Decimals
		{
			get
			{
				string tick = Market.TickSize.ToString("0.##########", CultureInfo.InvariantCulture);
				int dot = tick.IndexOf('.');
				return dot < 0 ? 0 : tick.Length - dot - 1;
			}
		}
	}
}
