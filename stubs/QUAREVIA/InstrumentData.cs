// Stand-in for the platform's API engine: what a subscribed instrument carries in the new
// instrument mode. It keeps the options of the request that subscribed it (property level, quote
// level, BBA type, DOM); its properties come from the market's record, its sessions from the
// market's "session" records, and its quotes and book from its price walk. Every timer tick moves
// each instrument one step along the walk and raises InstrumentChanged with the properties and
// quotes its subscription asked for that changed, and InstrumentDOMChanged when it asked for the DOM.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;

namespace QUAREVIA
{
	public partial interface QUAREVIAInstrumentSubscriptionRequest
	{
		/// <summary>
		/// Fills a subscribed instrument's properties, quotes and book from a walk seeded by its
		/// name, where the platform takes them from the live market: TakeOptions keeps the
		/// request's levels, BBA type and DOM flag, runs Compute once and hooks the engine's timer
		/// through WatchInstruments. Each tick calls Step, which advances the walk, recomputes
		/// everything and compares it with the previous dictionaries so that InstrumentChanged
		/// carries only what differs. Events are raised only while the engine's collection still
		/// maps the name to this same object.
		/// </summary>
		eDOMandBBAType DOMBBAType { get; set; }
		bool DOMStatus { get; set; }
		ePropertySubscriptionLevel PropertyLevel { get; set; }
		eQuoteSubscriptionLevel QuoteLevel { get; set; }
	}

	public partial interface QUAREVIAInstrumentProperty
	{
		eInstrumentProperty Type { get; }
		object Value { get; }
	}

	public partial interface QUAREVIAQuotes
	{
		QUAREVIAQuote this[eQuoteType quote_type] { get; }
	}

	public partial interface QUAREVIAQuote
	{
		bool IsValid { get; }
		double Price { get; }
		int Volume { get; }
	}

	public partial interface CQGDOMQuotes
	{
		int Count { get; }
		QUAREVIAQuote this[int index] { get; }
	}

	public partial interface QUAREVIASession
	{
		eSessionType Type { get; }
	}

	public partial class CQGCELClass
	{
		private bool m_InstrumentsWatched;

		/// <summary>From the first subscription on, every timer tick moves each subscribed instrument a step.</summary>
		internal void WatchInstruments()
		{
			if (m_InstrumentsWatched)
				return;
			m_InstrumentsWatched = true;
			Tick += () =>
			{
				foreach (Instrument instrument in m_Instruments.Cast<Instrument>().ToList())
				{
					CQGDOMQuotes prevAsks = instrument.DOMAsks, prevBids = instrument.DOMBids;
					instrument.Step(out QuotesCollection quotes, out InstrumentProperties props);
					if (quotes.Count + props.Count > 0)
						Raise(() => { if (m_Instruments.Find(instrument.FullName) == instrument) InstrumentChanged?.Invoke(instrument, quotes, props); });
					if (instrument.DOMStatus)
						Raise(() => { if (m_Instruments.Find(instrument.FullName) == instrument) InstrumentDOMChanged?.Invoke(instrument, prevAsks, prevBids); });
				}
			};
		}

		private sealed partial class InstrumentRequest
		{
			public eDOMandBBAType DOMBBAType { get; set; } = eDOMandBBAType.dbtCombined;
			public bool DOMStatus { get; set; }
			public ePropertySubscriptionLevel PropertyLevel { get; set; }
			public eQuoteSubscriptionLevel QuoteLevel { get; set; }
		}
	}

	internal sealed partial class Instrument
	{
		private const int DOMDepth = 10;
		private long m_Step;
		private long m_TotalVolume;
		private double m_High = double.MinValue, m_Low = double.MaxValue;
		private Dictionary<eQuoteType, QUAREVIAQuote> m_Quotes = new Dictionary<eQuoteType, QUAREVIAQuote>();
		private Dictionary<eInstrumentProperty, object> m_Values = new Dictionary<eInstrumentProperty, object>();

		public ePropertySubscriptionLevel PropertyLevel { get; private set; }
		public eQuoteSubscriptionLevel QuoteLevel { get; private set; }
		public eDOMandBBAType BBAType { get; private set; }
		public bool DOMStatus { get; private set; }
		public QUAREVIAInstrumentProperties Properties => new InstrumentProperties(m_Values);
		public QUAREVIAQuotes Quotes => new QuotesCollection(m_Quotes);
		public CQGDOMQuotes DOMAsks { get; private set; } = new DOMQuotes(new QUAREVIAQuote[0]);
		public CQGDOMQuotes DOMBids { get; private set; } = new DOMQuotes(new QUAREVIAQuote[0]);

		private QUAREVIASessions m_Sessions;

		/// <summary>The sessions collection the market's instrument record names, read once.</summary>
		public QUAREVIASessions Sessions => m_Sessions ?? (m_Sessions = QUAREVIA.Sessions.Of(Market.SessionsName, Engine.Market.Rows("session").Where(r => r[0] == Market.SessionsName).ToList()));

		/// <summary>Takes the options of the request that subscribed the instrument and fills what they ask for.</summary>
		internal void TakeOptions(QUAREVIAInstrumentSubscriptionRequest request)
		{
			PropertyLevel = request.PropertyLevel;
			QuoteLevel = request.QuoteLevel;
			BBAType = request.DOMBBAType;
			DOMStatus = request.DOMStatus;
			Compute();
			Engine.WatchInstruments();
		}

		/// <summary>Moves one step along the price walk; gives the quotes and properties that changed.</summary>
		internal void Step(out QuotesCollection quotes, out InstrumentProperties props)
		{
			Dictionary<eQuoteType, QUAREVIAQuote> oldQuotes = m_Quotes;
			Dictionary<eInstrumentProperty, object> oldValues = m_Values;
			m_TotalVolume += VolumeAt(0);
			m_Step++;
			Compute();
			quotes = new QuotesCollection(m_Quotes.Where(q => !oldQuotes.TryGetValue(q.Key, out QUAREVIAQuote o) || o.Price != q.Value.Price || o.Volume != q.Value.Volume).ToDictionary(q => q.Key, q => q.Value));
			props = new InstrumentProperties(m_Values.Where(v => !oldValues.TryGetValue(v.Key, out object o) || !Equals(o, v.Value)));
		}

		private int VolumeAt(long k) => 1 + (int)(QUAREVIA.Market.Noise(QUAREVIA.Market.Seed(FullName), m_Step * 32 + k) * 99);

		/// <summary>The properties and quotes at the current step, as far as the subscription asks for them.</summary>
		private void Compute()
		{
			MarketInstrument m = Market;
			double trade = m.PriceAt(m_Step), tick = m.TickSize, yesterday = m.PriceAt(-1);
			m_High = Math.Max(m_High, trade);
			m_Low = Math.Min(m_Low, trade);
			int seed = QUAREVIA.Market.Seed(FullName);
			QUAREVIASessions sessions = Sessions;
			QUAREVIASession primary = sessions.Cast<QUAREVIASession>().FirstOrDefault(s => s.PrimaryFlag);
			// The contract code after the commodity in the last part of the name, e.g. H27 in F.US.EPH27.
			string code = FullName.Substring(Math.Min(FullName.Length, FullName.LastIndexOf('.') + 1 + m.Commodity.Length));
			Match contract = Regex.Match(code, "^([FGHJKMNQUVXZ])([0-9]{2})");
			bool dated = contract.Success;
			// Margins here are five percent of the base price in tick value, with maintenance at
			// nine tenths, where the platform gives the exchange's figures; e.g. base 4000, tick
			// 0.25 and tick value 12.5 give 4000 / 0.25 * 12.5 * 0.05 = 10000, and maintenance
			// 9000.
			double margin = Math.Round(m.BasePrice / tick * m.TickValue * 0.05);
			var v = new Dictionary<eInstrumentProperty, object>
			{
				[eInstrumentProperty.ipFullName] = FullName,
				[eInstrumentProperty.ipDescription] = m.Description,
				[eInstrumentProperty.ipInstrumentID] = seed % 1000000,
				[eInstrumentProperty.ipCurrency] = m.Currency,
				[eInstrumentProperty.ipExpirationDate] = m.Expiration,
				[eInstrumentProperty.ipFirstNoticeDate] = CQGCELClass.InvalidDate,
				[eInstrumentProperty.ipInitialMargin] = margin,
				[eInstrumentProperty.ipMaintenanceMargin] = Math.Round(margin * 0.9),
				[eInstrumentProperty.ipSessionMask] = (1 << sessions.Count) - 1,
				[eInstrumentProperty.ipCommodity] = m.Commodity,
				[eInstrumentProperty.ipCountry] = FullName.Split('.').ElementAtOrDefault(1),
				[eInstrumentProperty.ipMonthChar] = dated ? contract.Groups[1].Value : null,
				[eInstrumentProperty.ipMonth] = dated ? (object)("FGHJKMNQUVXZ".IndexOf(code[0]) + 1) : null,
				[eInstrumentProperty.ipStrike] = m.Strike,
				[eInstrumentProperty.ipInstrumentType] = m.Type,
				[eInstrumentProperty.ipYear] = dated ? (object)(2000 + int.Parse(contract.Groups[2].Value, CultureInfo.InvariantCulture)) : null,
				[eInstrumentProperty.ipYearString] = dated ? contract.Groups[2].Value : null,
				[eInstrumentProperty.ipTickSize] = tick,
				[eInstrumentProperty.ipTickValue] = m.TickValue,
				[eInstrumentProperty.ipSessionNumber] = primary?.Number,
				[eInstrumentProperty.ipDTE] = Engine.IsValid(m.Expiration) ? (object)(int)(m.Expiration - DateTime.Today).TotalDays : null,
				[eInstrumentProperty.ipYCOI] = (int)(QUAREVIA.Market.Noise(seed, -2) * 2000) - 1000,
				[eInstrumentProperty.ipPreferredSessionName] = primary?.Name,
				[eInstrumentProperty.ipDelayTime] = 0,
				[eInstrumentProperty.ipExchangeAbbreviation] = m.Exchange,
				[eInstrumentProperty.epExchangeID] = QUAREVIA.Market.Seed(m.Exchange) % 1000,
				[eInstrumentProperty.ipLeadingContractName] = Engine.Market.FindInstrument(m.Commodity)?.FullName,
				[eInstrumentProperty.ipWorkupSymbol] = null,
				[eInstrumentProperty.ipFutureStyleOption] = false
			};
			if ((PropertyLevel & ePropertySubscriptionLevel.plslMarketState) != 0)
			{
				// The market state is always "Open" and never fast in this stub, unlike the
				// platform, which reports the exchange's current state.
				v[eInstrumentProperty.epMarketState] = "Open";
				v[eInstrumentProperty.ipIsFastMarket] = false;
			}
			if ((PropertyLevel & ePropertySubscriptionLevel.plslNetChange) != 0)
			{
				double previous = m.PriceAt(m_Step - 1);
				v[eInstrumentProperty.ipNetChange] = Math.Round(trade - yesterday, 10);
				v[eInstrumentProperty.ipIsUpTick] = trade > previous;
				v[eInstrumentProperty.ipIsDownTick] = trade < previous;
			}
			if ((PropertyLevel & ePropertySubscriptionLevel.plslTotalVolumes) != 0)
			{
				v[eInstrumentProperty.ipTodayCTotalVolume] = m_TotalVolume + VolumeAt(0);
				v[eInstrumentProperty.ipYesterdayCTotalVolume] = (int)(QUAREVIA.Market.Noise(seed, -3) * 1000000);
			}
			m_Values = v;

			QUAREVIAQuote Q(double price, long k) => new Quote(price, k < 0 ? 0 : VolumeAt(k));
			var q = new Dictionary<eQuoteType, QUAREVIAQuote>();
			if ((QuoteLevel & eQuoteSubscriptionLevel.qslQuotes) != 0)
			{
				q[eQuoteType.qtTrade] = Q(trade, 0);
				q[eQuoteType.qtDayOpen] = Q(m.PriceAt(0), -1);
				q[eQuoteType.qtDayHigh] = Q(m_High, -1);
				q[eQuoteType.qtDayLow] = Q(m_Low, -1);
				q[eQuoteType.qtYesterdaySettlement] = Q(yesterday, -1);
				// Settlement is always the invalid price in this stub, where the platform reports
				// the day's settlement once the exchange publishes it.
				q[eQuoteType.qtSettlement] = Q(CQGCELClass.InvalidDouble, -1);
			}
			// Implied prices stand a tick behind the outright ones; Combined shows both, Ask and Bid the best.
			bool implied = BBAType == eDOMandBBAType.dbtImplied;
			if ((QuoteLevel & eQuoteSubscriptionLevel.qslBBA) != 0)
			{
				if (BBAType != eDOMandBBAType.dbtOutright)
				{
					q[eQuoteType.qtImpliedAsk] = Q(trade + 2 * tick, 1);
					q[eQuoteType.qtImpliedBid] = Q(trade - tick, 2);
				}
				if (!implied)
				{
					q[eQuoteType.qtOutrightAsk] = Q(trade + tick, 3);
					q[eQuoteType.qtOutrightBid] = Q(trade, 4);
				}
				q[eQuoteType.qtAsk] = q[implied ? eQuoteType.qtImpliedAsk : eQuoteType.qtOutrightAsk];
				q[eQuoteType.qtBid] = q[implied ? eQuoteType.qtImpliedBid : eQuoteType.qtOutrightBid];
			}
			m_Quotes = q;

			int gap = implied ? 1 : 0, depth = DOMStatus ? DOMDepth : 0;
			DOMAsks = new DOMQuotes(Enumerable.Range(0, depth).Select(i => Q(trade + (1 + gap + i) * tick, 10 + i)));
			DOMBids = new DOMQuotes(Enumerable.Range(0, depth).Select(i => Q(trade - (gap + i) * tick, 20 + i)));
		}
	}

	internal sealed partial class Session
	{
		public eSessionType Type { get; internal set; }
	}

	internal sealed class Quote : QUAREVIAQuote
	{
		internal Quote(double price, int volume)
		{
			Price = price;
			Volume = volume;
		}

		public bool IsValid => Price != CQGCELClass.InvalidDouble;
		public double Price { get; }
		public int Volume { get; }
	}

	internal sealed class QuotesCollection : QUAREVIAQuotes
	{
		private readonly Dictionary<eQuoteType, QUAREVIAQuote> m_Items;

		internal QuotesCollection(Dictionary<eQuoteType, QUAREVIAQuote> items)
		{
			m_Items = items;
		}

		internal int Count => m_Items.Count;

		/// <summary>The quote of that type; null when the instrument has none.</summary>
		public QUAREVIAQuote this[eQuoteType quote_type] => m_Items.TryGetValue(quote_type, out QUAREVIAQuote quote) ? quote : null;
	}

	internal sealed class DOMQuotes : Items<QUAREVIAQuote>, CQGDOMQuotes
	{
		internal DOMQuotes(IEnumerable<QUAREVIAQuote> items) : base(items)
		{
		}
	}

	internal sealed class InstrumentProperties : Items<QUAREVIAInstrumentProperty>, QUAREVIAInstrumentProperties
	{
		internal InstrumentProperties(IEnumerable<KeyValuePair<eInstrumentProperty, object>> values) : base(values.Select(v => (QUAREVIAInstrumentProperty)new InstrumentProperty(v.Key, v.Value)))
		{
		}

		/// <summary>The property of that type; null when the collection doesn't hold it.</summary>
		public QUAREVIAInstrumentProperty this[eInstrumentProperty Type] => m_Items.FirstOrDefault(p => p.Type == Type);
	}

	internal sealed class InstrumentProperty : QUAREVIAInstrumentProperty
	{
		internal InstrumentProperty(eInstrumentProperty type, object value)
		{
			Type = type;
			Value = value;
		}

		public eInstrumentProperty Type { get; }
		public object Value { get; }
	}
}
