// Stand-in for the platform's API engine: tick requests. Every quarter second of the line time
// may hold one tick of an instrument (a bid, an ask or a trade), drawn from its deterministic walk,
// so a request gets the ticks of its symbol, range and filter, and the notify types get the new
// ones on every timer tick.
using System;
using System.Collections.Generic;
using System.Linq;

namespace QUAREVIA
{
	public partial interface QUAREVIATicksRequest
	{
		eTicksRequestType Type { get; set; }
		string Symbol { get; set; }
		DateTime RangeStart { get; set; }
		DateTime RangeEnd { get; set; }
		int SessionsFilter { get; set; }
		eTickFilter TickFilter { get; set; }
	}

	public partial interface QUAREVIATicks
	{
		string Id { get; }
		int Count { get; }
		QUAREVIATick this[int index] { get; }
		QUAREVIATicksRequest Request { get; }
		eRequestStatus Status { get; }
		QUAREVIAError LastError { get; }
		DateTime StartTimestamp { get; }
		DateTime EndTimestamp { get; }
		Tags Tag { get; }
		void IndicesForDates(DateTime start_date, DateTime end_date, out int first_index, out int last_index);
	}

	public partial interface QUAREVIATick
	{
		DateTime Timestamp { get; }
		double Price { get; }
		int Volume { get; }
		eTickPriceType PriceType { get; }
		eCorrectionType CorrectionType { get; }
		string SalesConditionLabel { get; }
		int SalesConditionCode { get; }
		string ContributorId { get; }
		int ContributorIdCode { get; }
		eMarketState MarketState { get; }
	}

	public partial interface QUAREVIATicksCollection
	{
		QUAREVIATicks ItemById(string id);
	}

	public partial class CQGCELClass
	{
		private readonly TicksCollection m_AllTicks = new TicksCollection();

		public QUAREVIATicksCollection AllTicks => m_AllTicks;

		public QUAREVIATicksRequest CreateTicksRequest() => new TicksRequest();

		/// <summary>
		/// Answers at once with a pending request kept in AllTicks; its ticks follow with
		/// TicksResolved, and the notify types keep getting new ones with TicksAdded.
		/// </summary>
		public QUAREVIATicks RequestTicks(QUAREVIATicksRequest quarevia_ticks_request)
		{
			var ticks = new Ticks(quarevia_ticks_request);
			m_AllTicks.Add(ticks);
			// Once per engine: the new ticks of the notify requests on every timer tick.
			Tick -= AddLiveTicks;
			Tick += AddLiveTicks;
			RaiseFor(ticks, () =>
			{
				ticks.Resolve(Market, m_Environment.LineTime);
				TicksResolved?.Invoke(ticks, ticks.LastError);
			});
			return ticks;
		}

		public void RemoveTicks(QUAREVIATicks quarevia_ticks) => m_AllTicks.Remove(quarevia_ticks as Ticks);

		public void RemoveAllTicks() => m_AllTicks.Clear();

		private void AddLiveTicks()
		{
			foreach (Ticks ticks in m_AllTicks.ToList())
			{
				int added = ticks.AddUpTo(m_Environment.LineTime);
				if (added > 0)
					RaiseFor(ticks, () => TicksAdded?.Invoke(ticks, added));
			}
		}

		/// <summary>Raises an event of a tick request's answer unless it is removed by then.</summary>
		private void RaiseFor(Ticks ticks, Action raise) => RaiseWhile(() => m_AllTicks.Contains(ticks), raise);

		private sealed class TicksRequest : QUAREVIATicksRequest
		{
			public eTicksRequestType Type { get; set; }
			public string Symbol { get; set; } = "";
			public DateTime RangeStart { get; set; } = InvalidDate;
			public DateTime RangeEnd { get; set; } = InvalidDate;
			public int SessionsFilter { get; set; }
			public eTickFilter TickFilter { get; set; }
		}
	}

	internal sealed class TicksCollection : Items<Ticks>, QUAREVIATicksCollection
	{
		internal TicksCollection() : base(new Ticks[0])
		{
		}

		public QUAREVIATicks ItemById(string id) => m_Items.FirstOrDefault(t => t.Id == id);

		internal List<Ticks> ToList() => new List<Ticks>(m_Items);
	}

	/// <summary>The answer to a tick request: the ticks found, oldest first.</summary>
	internal sealed class Ticks : QUAREVIATicks
	{
		/// <summary>The longest history the engine serves.</summary>
		private static readonly TimeSpan MaxHistory = TimeSpan.FromDays(1);

		private readonly List<Tick> m_Items = new List<Tick>();
		private MarketInstrument m_Instrument;
		private DateTime m_Scanned;

		internal Ticks(QUAREVIATicksRequest request)
		{
			Request = request;
		}

		public string Id { get; } = Guid.NewGuid().ToString();
		public int Count => m_Items.Count;
		public QUAREVIATick this[int index] => m_Items[index];
		public QUAREVIATicksRequest Request { get; }
		public eRequestStatus Status { get; private set; } = eRequestStatus.rsPending;
		public QUAREVIAError LastError { get; private set; }
		public DateTime StartTimestamp => Count > 0 ? m_Items[0].Timestamp : CQGCELClass.InvalidDate;
		public DateTime EndTimestamp => Count > 0 ? m_Items[Count - 1].Timestamp : CQGCELClass.InvalidDate;
		public Tags Tag { get; } = new Tags();

		/// <summary>The first and last index of the ticks from start_date up to (not including) end_date; the invalid marker for both when there are none.</summary>
		public void IndicesForDates(DateTime start_date, DateTime end_date, out int first_index, out int last_index)
		{
			first_index = m_Items.FindIndex(t => t.Timestamp >= start_date);
			last_index = m_Items.FindLastIndex(t => t.Timestamp < end_date);
			if (first_index < 0 || last_index < first_index)
				first_index = last_index = CQGCELClass.InvalidInt;
		}

		/// <summary>
		/// Finds the ticks the request asks for up to the line time: a time range, all since a
		/// time, or (Current Notify) the latest tick; fails for an unknown symbol or no data.
		/// </summary>
		internal void Resolve(Market market, DateTime lineTime)
		{
			m_Instrument = market.FindInstrument(Request.Symbol);
			DateTime from = Request.Type == eTicksRequestType.tsrCurrentNotify ? lineTime - MaxHistory : Request.RangeStart;
			m_Scanned = Request.Type == eTicksRequestType.tsrTimeRange && Request.RangeEnd < lineTime ? Request.RangeEnd : lineTime;
			if (m_Instrument == null)
				Fail(CQGCELClass.IncorrectSymbolCode, "Incorrect symbol: " + Request.Symbol);
			else if (from < lineTime - MaxHistory)
				Fail(3, "The requested range starts more than a day ago.");
			else
			{
				m_Items.AddRange(Between(from, m_Scanned));
				if (Request.Type == eTicksRequestType.tsrCurrentNotify)
					m_Items.RemoveRange(0, Math.Max(0, Count - 1));
				if (Count == 0)
					Fail(4, "There are no ticks for the request.");
				else
					Status = eRequestStatus.rsSuccess;
			}
		}

		/// <summary>Adds the ticks since the last look to a notify request that succeeded; how many.</summary>
		internal int AddUpTo(DateTime lineTime)
		{
			if (Status != eRequestStatus.rsSuccess || (Request.Type != eTicksRequestType.tsrSinceTimeNotify && Request.Type != eTicksRequestType.tsrCurrentNotify) || lineTime <= m_Scanned)
				return 0;
			List<Tick> added = Between(m_Scanned.AddTicks(1), lineTime).ToList();
			m_Scanned = lineTime;
			m_Items.AddRange(added);
			return added.Count;
		}

		private void Fail(int code, string description)
		{
			Status = eRequestStatus.rsFailed;
			LastError = new Error(code, description);
		}

		/// <summary>The instrument's ticks from one time to another (both included) that pass the request's filter.</summary>
		private IEnumerable<Tick> Between(DateTime from, DateTime to)
		{
			for (long slot = Tick.SlotOf(from); slot <= Tick.SlotOf(to); slot++)
			{
				Tick tick = Tick.At(m_Instrument, slot);
				if (tick != null && tick.Timestamp >= from && tick.Timestamp <= to && tick.Passes(Request.TickFilter))
					yield return tick;
			}
		}
	}

	/// <summary>One tick: the slot's draw decides whether there is one, its side, contributor and conditions.</summary>
	internal sealed class Tick : QUAREVIATick
	{
		private static readonly DateTime Origin = new DateTime(2000, 1, 1);
		private const long SlotLength = TimeSpan.TicksPerSecond / 4;
		private static readonly string[] Contributors = { "", "LAN", "NY", "OTC" };

		internal static long SlotOf(DateTime time) => (time - Origin).Ticks / SlotLength;

		/// <summary>The tick of a slot, or null: about half the slots hold none.</summary>
		internal static Tick At(MarketInstrument instrument, long slot)
		{
			int seed = Market.Seed(instrument.FullName);
			double kind = Market.Noise(seed, slot);
			if (kind < 0.45)
				return null;
			double draw = Market.Noise(seed + 3, slot);
			var tick = new Tick
			{
				Timestamp = Origin.AddTicks(slot * SlotLength).AddMilliseconds(Math.Floor(Market.Noise(seed + 1, slot) * 250)),
				PriceType = kind < 0.62 ? eTickPriceType.tptBid : kind < 0.79 ? eTickPriceType.tptAsk : eTickPriceType.tptTrade,
				Volume = 1 + (int)(Market.Noise(seed + 2, slot) * 20)
			};
			int offset = tick.PriceType == eTickPriceType.tptBid ? -1 : tick.PriceType == eTickPriceType.tptAsk ? 1 : 0;
			tick.Price = Math.Round(instrument.PriceAt(slot / 240) + offset * instrument.TickSize, 10);
			if (tick.PriceType == eTickPriceType.tptTrade)
			{
				bool offExchange = draw < 0.15;
				tick.SalesConditionCode = offExchange ? 2 : 1;
				tick.SalesConditionLabel = offExchange ? "Off exchange" : "Regular";
				tick.ContributorIdCode = offExchange ? 3 : 0;
				tick.CorrectionType = draw > 0.98 ? eCorrectionType.ctCorrection : eCorrectionType.ctNone;
			}
			else
				tick.ContributorIdCode = (int)(draw * 3);
			tick.ContributorId = tick.ContributorIdCode == 0 ? instrument.Exchange : Contributors[tick.ContributorIdCode];
			return tick;
		}

		public DateTime Timestamp { get; private set; }
		public double Price { get; private set; }
		public int Volume { get; private set; }
		public eTickPriceType PriceType { get; private set; }
		public eCorrectionType CorrectionType { get; private set; }
		public string SalesConditionLabel { get; private set; } = "";
		public int SalesConditionCode { get; private set; }
		public string ContributorId { get; private set; }
		public int ContributorIdCode { get; private set; }
		public eMarketState MarketState => eMarketState.msOpen;

		/// <summary>Whether the tick passes a tick filter: its side, and for the narrower ones its contributor (London or New York) or where it traded.</summary>
		internal bool Passes(eTickFilter filter)
		{
			switch (filter)
			{
				case eTickFilter.tfBid:
				case eTickFilter.tfBidLanNy:
					return PriceType == eTickPriceType.tptBid && (filter == eTickFilter.tfBid || ContributorIdCode > 0);
				case eTickFilter.tfAsk:
				case eTickFilter.tfAskLanNy:
					return PriceType == eTickPriceType.tptAsk && (filter == eTickFilter.tfAsk || ContributorIdCode > 0);
				case eTickFilter.tfTrade:
					return PriceType == eTickPriceType.tptTrade;
				case eTickFilter.tfTradeOffEx:
					return SalesConditionCode == 2;
				case eTickFilter.tfTradeOnEx:
					return SalesConditionCode == 1;
				default:
					return true;
			}
		}
	}
}
