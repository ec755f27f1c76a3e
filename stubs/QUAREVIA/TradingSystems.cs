// Stand-in for the platform's API engine: trading systems. The definitions (parameters, trades with
// their entry and exits) are the market file's "tsdef", "tsparam", "tstrade" and "tsexit" records.
// A trading system runs its definition over the price walk of the request's instrument, one record
// a bar of the requested range: a buy trade enters when the moving average of Fast bars crosses
// above the one of Slow bars, a sell trade when it crosses below; an exit closes the trade's open
// entries by its rule (target or stop: Target or Stop ticks from the entry price; cross: the
// opposite crossing). Each record holds the trades' signals and the running statistics of all trades.
// The history server sends some bars of a live system late: the timer inserts them one a tick.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using static QUAREVIA.eHistoricalPeriod;
using static QUAREVIA.eTradingSystemStatistic;

namespace QUAREVIA
{
	/// <summary>An indexed property (ItemByName(name)) as an object with a default indexer.</summary>
	public interface QUAREVIAIndexedProperty<T>
	{
		T this[string name] { get; }
	}

	public partial interface QUAREVIATradingSystemDefinitions : IEnumerable
	{
		int Count { get; }
		QUAREVIATradingSystemDefinition this[int index] { get; }
		QUAREVIAIndexedProperty<QUAREVIATradingSystemDefinition> ItemByName { get; }
	}

	public interface QUAREVIATradingSystemDefinition
	{
		string Name { get; }
		string Abbreviation { get; }
		object Commission { get; }
		string CommissionType { get; }
		QUAREVIAParameterDefinitions ParameterDefinitions { get; }
		QUAREVIATradingSystemTradeDefinitions TradeDefinitions { get; }
	}

	public interface QUAREVIATradingSystemTradeDefinitions : IEnumerable
	{
		int Count { get; }
		QUAREVIATradingSystemTradeDefinition this[int index] { get; }
		QUAREVIAIndexedProperty<QUAREVIATradingSystemTradeDefinition> ItemByName { get; }
	}

	public interface QUAREVIATradingSystemTradeDefinition
	{
		string Name { get; }
		eTradeSide Side { get; }
		QUAREVIATradeEntryDefinition Entry { get; }
		QUAREVIATradeExitDefinitions Exits { get; }
	}

	public interface QUAREVIATradeEntryDefinition
	{
		eOrderType OrderType { get; }
		bool AllowEntryOnExit { get; }
		bool AllowPyramids { get; }
	}

	public interface QUAREVIATradeExitDefinitions : IEnumerable
	{
		int Count { get; }
		QUAREVIATradeExitDefinition this[int index] { get; }
		QUAREVIAIndexedProperty<QUAREVIATradeExitDefinition> ItemByName { get; }
	}

	public interface QUAREVIATradeExitDefinition
	{
		string Name { get; }
		eOrderType OrderType { get; }
		bool AllowExitOnEntry { get; }
		bool AllowMoreThanOnce { get; }
	}

	public partial interface QUAREVIATradingSystemRequest : IUserFormulaRequest
	{
		QUAREVIATradingSystemDefinition Definition { get; }
		object get_Parameter(string name);
		bool IsStatisticIncluded(eTradingSystemStatistic statistic);
		void ExcludeAllStatistics();
		void IncludeStatistic(eTradingSystemStatistic statistic);
	}

	public interface ICQGTradingSystem
	{
		string Id { get; }
		QUAREVIATradingSystemRequest Request { get; }
		QUAREVIATradingSystemDefinition Definition { get; }
		eRequestStatus Status { get; }
		QUAREVIAError LastError { get; }
		Tags Tag { get; }
		object get_Tag(string name);
		void set_Tag(string name, object value);
		QUAREVIATradingSystemStatisticsCollection Statistics { get; }
		QUAREVIATradingSystemTradesRows TradesRows { get; }
	}

	public partial interface QUAREVIATradingSystem : ICQGTradingSystem { }

	public interface QUAREVIATradingSystems : IEnumerable
	{
		int Count { get; }
		QUAREVIATradingSystem this[int index] { get; }
		QUAREVIATradingSystem ItemById(string id);
	}

	public interface QUAREVIATradingSystemStatisticsCollection : IEnumerable
	{
		int Count { get; }
		QUAREVIATradingSystemStatistics this[int index] { get; }
	}

	public interface QUAREVIATradingSystemStatistics
	{
		DateTime Timestamp { get; }
		int TimestampOffset { get; }
		object Value(eTradingSystemStatistic statistic);
		object OpenPosition { get; }
	}

	public interface QUAREVIATradingSystemTradesRows : IEnumerable
	{
		int Count { get; }
		QUAREVIATradingSystemTradesRow this[int index] { get; }
	}

	/// <summary>One record's trades, one a trade definition.</summary>
	public interface QUAREVIATradingSystemTradesRow : IEnumerable
	{
		DateTime Timestamp { get; }
		int TimestampOffset { get; }
		int Count { get; }
		QUAREVIATradingSystemTrade this[int index] { get; }
		QUAREVIAIndexedProperty<QUAREVIATradingSystemTrade> ItemByName { get; }
	}

	public interface QUAREVIATradingSystemTrade
	{
		QUAREVIATradingSystemTradeDefinition Definition { get; }
		DateTime Timestamp { get; }
		int TimestampOffset { get; }
		/// <summary>The entry or an exit signaled in this record.</summary>
		bool Signaled { get; }
		/// <summary>The trade holds open entries after this record.</summary>
		bool IsActive { get; }
		QUAREVIATradeEntry TradeEntry { get; }
		QUAREVIATradeExits TradeExits { get; }
	}

	public interface QUAREVIATradeEntries : IEnumerable
	{
		int Count { get; }
		QUAREVIATradeEntry this[int index] { get; }
	}

	public interface QUAREVIATradeExits : IEnumerable
	{
		int Count { get; }
		QUAREVIATradeExit this[int index] { get; }
		QUAREVIAIndexedProperty<QUAREVIATradeExit> ItemByName { get; }
	}

	/// <summary>
	/// Price, Quantity and StopLimitPrice are valid only when Signal is set: Price is the limit (the
	/// signal's price for a market or stop order), StopLimitPrice the stop of a stop or stop-limit order.
	/// </summary>
	public interface QUAREVIATradeEntry
	{
		QUAREVIATradeEntryDefinition Definition { get; }
		QUAREVIATradingSystemTrade Trade { get; }
		bool Signal { get; }
		double Price { get; }
		int Quantity { get; }
		double StopLimitPrice { get; }
		/// <summary>The exits that closed this entry.</summary>
		QUAREVIATradeExits RelatedExits { get; }
	}

	public interface QUAREVIATradeExit
	{
		QUAREVIATradeExitDefinition Definition { get; }
		QUAREVIATradingSystemTrade Trade { get; }
		bool Signal { get; }
		double Price { get; }
		int Quantity { get; }
		double StopLimitPrice { get; }
		/// <summary>The entries this exit closed.</summary>
		QUAREVIATradeEntries RelatedEntries { get; }
	}

	public interface ICQGTradingSystemUpdateInfo
	{
		int Index { get; }
	}

	public partial interface QUAREVIATradingSystemUpdateInfo : ICQGTradingSystemUpdateInfo { }

	public partial class CQGCELClass
	{
		private readonly TradingSystems m_TradingSystems = new TradingSystems();
		private int m_TradingSystemNumber;

		public QUAREVIATradingSystems AllTradingSystems => m_TradingSystems;

		public void RequestTradingSystemDefinitions()
		{
			var definitions = new TradingSystemDefinitions(Market.Rows("tsdef").Select(f => new TradingSystemDefinition(Market, f)));
			Raise(() => TradingSystemDefinitionsResolved?.Invoke(definitions, null));
		}

		/// <summary>A request for the definition of that name or abbreviation, with the definition's default parameters.</summary>
		public QUAREVIATradingSystemRequest CreateTradingSystemRequest(string name_or_abbr)
		{
			string[] found = Market.Rows("tsdef").FirstOrDefault(f => f[0] == name_or_abbr || f[1] == name_or_abbr);
			if (found == null)
				throw new ArgumentException("Unknown trading system definition: " + name_or_abbr);
			return new TradingSystemRequest(new TradingSystemDefinition(Market, found));
		}

		/// <summary>
		/// Starts a trading system, pending until TradingSystemResolved: then it holds its records,
		/// or its error for a symbol the market doesn't know.
		/// </summary>
		public QUAREVIATradingSystem RequestTradingSystem(QUAREVIATradingSystemRequest quarevia_trading_system_request)
		{
			var system = new TradingSystem(this, (TradingSystemRequest)quarevia_trading_system_request, ++m_TradingSystemNumber);
			m_TradingSystems.Add(system);
			Tick += system.OnTick;
			RaiseFor(system, () =>
			{
				system.Resolve(Market.FindInstrument(system.Request.BaseExpression));
				TradingSystemResolved?.Invoke(system, system.LastError);
			});
			return system;
		}

		public void RemoveTradingSystem(QUAREVIATradingSystem quarevia_trading_system)
		{
			if (quarevia_trading_system is TradingSystem system && m_TradingSystems.Remove(system))
				Tick -= system.OnTick;
		}

		public void RemoveAllTradingSystems()
		{
			foreach (TradingSystem system in m_TradingSystems.Cast<TradingSystem>().ToList())
				RemoveTradingSystem(system);
		}

		/// <summary>Raises an event of a system, unless it was removed meanwhile.</summary>
		private void RaiseFor(TradingSystem system, Action raise) => RaiseWhile(() => m_TradingSystems.Contains(system), raise);

		internal void RaiseTradingSystemAdd(TradingSystem system, int index) =>
			RaiseFor(system, () => TradingSystemAddNotification?.Invoke(system, new TradingSystemInfo(index)));

		internal void RaiseTradingSystemRemove(TradingSystem system, int index) =>
			RaiseFor(system, () => TradingSystemRemoveNotification?.Invoke(system, new TradingSystemInfo(index)));

		internal void RaiseTradingSystemUpdate(TradingSystem system, int index) =>
			RaiseFor(system, () => TradingSystemUpdateNotification?.Invoke(system, new TradingSystemInfo(index)));

		internal void RaiseTradingSystemInsert(TradingSystem system, int index) =>
			RaiseFor(system, () => TradingSystemInsertNotification?.Invoke(system, new TradingSystemInfo(index)));
	}

	/// <summary>A list whose items are also found by name: ItemByName(name), Nothing for an unknown name.</summary>
	internal class TSNamed<T> : Items<T>, QUAREVIAIndexedProperty<T>
	{
		private readonly Func<T, string> m_Name;

		internal TSNamed(IEnumerable<T> items, Func<T, string> name) : base(items)
		{
			m_Name = name;
		}

		public QUAREVIAIndexedProperty<T> ItemByName => this;

		T QUAREVIAIndexedProperty<T>.this[string name] => m_Items.FirstOrDefault(i => m_Name(i) == name);
	}

	internal sealed class TradingSystemDefinitions : TSNamed<QUAREVIATradingSystemDefinition>, QUAREVIATradingSystemDefinitions
	{
		internal TradingSystemDefinitions(IEnumerable<QUAREVIATradingSystemDefinition> items) : base(items, d => d.Name) { }
	}

	internal sealed class TradeDefinitions : TSNamed<QUAREVIATradingSystemTradeDefinition>, QUAREVIATradingSystemTradeDefinitions
	{
		internal TradeDefinitions(IEnumerable<QUAREVIATradingSystemTradeDefinition> items) : base(items, t => t.Name) { }
	}

	internal sealed class ExitDefinitions : TSNamed<QUAREVIATradeExitDefinition>, QUAREVIATradeExitDefinitions
	{
		internal ExitDefinitions(IEnumerable<QUAREVIATradeExitDefinition> items) : base(items, x => x.Name) { }
	}

	/// <summary>A definition from its "tsdef" record: name, abbreviation, commission, commission type.</summary>
	internal sealed class TradingSystemDefinition : QUAREVIATradingSystemDefinition
	{
		internal TradingSystemDefinition(Market market, string[] f)
		{
			Name = f[0];
			Abbreviation = f[1];
			Commission = double.Parse(f[2], CultureInfo.InvariantCulture);
			CommissionType = f[3];
			ParameterDefinitions = new ParameterDefinitions(market.Rows("tsparam").Where(p => p[0] == Name).Select(p => new ParameterDefinition(p)));
			TradeDefinitions = new TradeDefinitions(market.Rows("tstrade").Where(t => t[0] == Name)
				.Select(t => new TradeDefinition(t, market.Rows("tsexit").Where(x => x[0] == Name && x[1] == t[1]))));
		}

		public string Name { get; }
		public string Abbreviation { get; }
		public object Commission { get; }
		public string CommissionType { get; }
		public QUAREVIAParameterDefinitions ParameterDefinitions { get; }
		public QUAREVIATradingSystemTradeDefinitions TradeDefinitions { get; }
	}

	/// <summary>
	/// A "tstrade" record (definition, name, side, entry order type, allow entry on exit, allow
	/// pyramids) with its exits; the trade is also its entry's definition.
	/// </summary>
	internal sealed class TradeDefinition : QUAREVIATradingSystemTradeDefinition, QUAREVIATradeEntryDefinition
	{
		internal TradeDefinition(string[] f, IEnumerable<string[]> exits)
		{
			Name = f[1];
			Side = (eTradeSide)Enum.Parse(typeof(eTradeSide), f[2]);
			OrderType = (eOrderType)Enum.Parse(typeof(eOrderType), f[3]);
			AllowEntryOnExit = bool.Parse(f[4]);
			AllowPyramids = bool.Parse(f[5]);
			Exits = new ExitDefinitions(exits.Select(x => new ExitDefinition(x)));
		}

		public string Name { get; }
		public eTradeSide Side { get; }
		public QUAREVIATradeEntryDefinition Entry => this;
		public QUAREVIATradeExitDefinitions Exits { get; }
		public eOrderType OrderType { get; }
		public bool AllowEntryOnExit { get; }
		public bool AllowPyramids { get; }
	}

	/// <summary>A "tsexit" record: definition, trade, name, order type, allow exit on entry, allow more than once, rule.</summary>
	internal sealed class ExitDefinition : QUAREVIATradeExitDefinition
	{
		internal ExitDefinition(string[] f)
		{
			Name = f[2];
			OrderType = (eOrderType)Enum.Parse(typeof(eOrderType), f[3]);
			AllowExitOnEntry = bool.Parse(f[4]);
			AllowMoreThanOnce = bool.Parse(f[5]);
			Rule = f[6];
		}

		public string Name { get; }
		public eOrderType OrderType { get; }
		public bool AllowExitOnEntry { get; }
		public bool AllowMoreThanOnce { get; }
		internal string Rule { get; }
	}

	/// <summary>A request with the shared defaults; bars of five minutes, each bar sent.</summary>
	internal sealed class TradingSystemRequest : UserFormulaRequest, QUAREVIATradingSystemRequest
	{
		private readonly HashSet<eTradingSystemStatistic> m_Statistics = new HashSet<eTradingSystemStatistic>((eTradingSystemStatistic[])Enum.GetValues(typeof(eTradingSystemStatistic)));

		internal TradingSystemRequest(QUAREVIATradingSystemDefinition definition) : base(definition.ParameterDefinitions)
		{
			Definition = definition;
			IntradayPeriod = 5;
			SubscriptionLevel = eTimeSeriesSubscriptionLevel.tslEachBar;
		}

		public QUAREVIATradingSystemDefinition Definition { get; }
		public object get_Parameter(string name) => Parameter[name];
		public bool IsStatisticIncluded(eTradingSystemStatistic statistic) => m_Statistics.Contains(statistic);
		public void ExcludeAllStatistics() => m_Statistics.Clear();
		public void IncludeStatistic(eTradingSystemStatistic statistic) => m_Statistics.Add(statistic);

		/// <summary>A parameter's value as a number, the given value where it has none.</summary>
		internal double Number(string name, double otherwise) => Parameter[name] is object value ? Convert.ToDouble(value, CultureInfo.InvariantCulture) : otherwise;
	}

	internal sealed class TradingSystemInfo : QUAREVIATradingSystemAddInfo, QUAREVIATradingSystemRemoveInfo, QUAREVIATradingSystemUpdateInfo, QUAREVIATradingSystemInsertInfo
	{
		internal TradingSystemInfo(int index)
		{
			Index = index;
		}

		public int Index { get; }
	}

	internal sealed class TradingSystems : Items<QUAREVIATradingSystem>, QUAREVIATradingSystems
	{
		internal TradingSystems() : base(new QUAREVIATradingSystem[0])
		{
		}

		public QUAREVIATradingSystem ItemById(string id) => m_Items.FirstOrDefault(s => s.Id == id);
	}

	/// <summary>
	/// A running trading system: its points (one a bar of the range; with tick-level subscription
	/// also one a tick of the forming bar) and the records computed from them.
	/// </summary>
	internal sealed class TradingSystem : QUAREVIATradingSystem
	{
		private const int MaxBars = 10000;
		private readonly CQGCELClass m_CEL;
		private readonly TradingSystemRequest m_Request;
		private readonly Tags m_Tags = new Tags();
		private readonly List<(DateTime Time, int Offset, double Price)> m_Points = new List<(DateTime, int, double)>();
		/// <summary>The bars of a live system that the history server sends late, oldest first.</summary>
		private readonly List<DateTime> m_Late = new List<DateTime>();
		private MarketInstrument m_Instrument;
		private bool m_Sliding;
		private bool m_Live;
		private int m_Ticks;

		internal TradingSystem(CQGCELClass cel, TradingSystemRequest request, int number)
		{
			m_CEL = cel;
			m_Request = request;
			Id = request.Definition.Abbreviation + "-" + number;
		}

		public string Id { get; }
		public QUAREVIATradingSystemRequest Request => m_Request;
		public QUAREVIATradingSystemDefinition Definition => m_Request.Definition;
		public eRequestStatus Status { get; private set; } = eRequestStatus.rsPending;
		public QUAREVIAError LastError { get; private set; }
		public Tags Tag => m_Tags;
		public object get_Tag(string name) => m_Tags[name];
		public void set_Tag(string name, object value) => m_Tags[name] = value;
		public QUAREVIATradingSystemStatisticsCollection Statistics { get; private set; } = new StatisticsRecords(new QUAREVIATradingSystemStatistics[0]);
		public QUAREVIATradingSystemTradesRows TradesRows { get; private set; } = new TradesRecords(new QUAREVIATradingSystemTradesRow[0]);

		private int Minutes => Math.Max(1, m_Request.IntradayPeriod);
		/// <summary>The minutes of a bar (of an average one for months).</summary>
		private double Span => m_Request.HistoricalPeriod switch { hpIntraday => Minutes, hpDaily => 1440, hpWeekly => 10080, _ => 43830.0 * m_Request.Months };

		/// <summary>The records of the requested range for the instrument, or the error for an unknown symbol.</summary>
		internal void Resolve(MarketInstrument instrument)
		{
			m_Instrument = instrument;
			if (instrument == null)
			{
				LastError = new Error(CQGCELClass.IncorrectSymbolCode, "Incorrect symbol: " + m_Request.BaseExpression);
				Status = eRequestStatus.rsFailed;
				return;
			}
			DateTime latest = BarStart(m_CEL.Environment.LineTime);
			int start = Bar(m_Request.RangeStart, latest), end = Bar(m_Request.RangeEnd, latest);
			int last = Math.Min(Math.Max(start, end), 0), first = Math.Max(Math.Min(Math.Min(start, end), last), last - MaxBars);
			m_Sliding = !(m_Request.RangeStart is DateTime) && !(m_Request.RangeEnd is DateTime);
			m_Live = last == 0 && m_Request.SubscriptionLevel != eTimeSeriesSubscriptionLevel.tslNone;
			for (int k = first; k <= last; k++)
			{
				DateTime bar = m_Request.Step(latest, k);
				if (m_Live && k < last && m_Instrument.SendsLate(WalkStep(bar)))
					m_Late.Add(bar);
				else
					m_Points.Add((bar, 0, Price(bar, 0)));
			}
			Recalculate();
			Status = eRequestStatus.rsSuccess;
		}

		/// <summary>
		/// The timer: a late bar comes in first, inserting its record; then a new bar adds a record
		/// (a range of bar counts drops its oldest bar first); within the forming bar each tick adds
		/// a record (tick level) or updates the bar's one.
		/// </summary>
		internal void OnTick()
		{
			if (!m_Live || Status != eRequestStatus.rsSuccess)
				return;
			if (m_Late.Count > 0)
			{
				DateTime late = m_Late[0];
				m_Late.RemoveAt(0);
				int index = m_Points.FindIndex(p => p.Time > late);
				m_Points.Insert(index, (late, 0, Price(late, 0)));
				Recalculate();
				m_CEL.RaiseTradingSystemInsert(this, index);
				return;
			}
			var forming = m_Points[m_Points.Count - 1];
			DateTime next = m_Request.Step(forming.Time, 1);
			if (next <= BarStart(m_CEL.Environment.LineTime))
			{
				if (m_Sliding)
				{
					DateTime oldest = m_Points[0].Time;
					m_Points.RemoveAll(p => p.Time == oldest);
					Recalculate();
					m_CEL.RaiseTradingSystemRemove(this, 0);
				}
				m_Points.Add((next, 0, Price(next, 0)));
				Recalculate();
				m_CEL.RaiseTradingSystemAdd(this, m_Points.Count - 1);
				return;
			}
			double price = Price(forming.Time, ++m_Ticks);
			if (m_Request.SubscriptionLevel == eTimeSeriesSubscriptionLevel.tslEachTick)
			{
				m_Points.Add((forming.Time, forming.Offset + 1, price));
				Recalculate();
				m_CEL.RaiseTradingSystemAdd(this, m_Points.Count - 1);
			}
			else
			{
				m_Points[m_Points.Count - 1] = (forming.Time, forming.Offset, price);
				Recalculate();
				m_CEL.RaiseTradingSystemUpdate(this, m_Points.Count - 1);
			}
		}

		/// <summary>The bar (0 the latest, -1 the one before ...) of a range bound: a bar count or a time.</summary>
		private int Bar(object bound, DateTime latest)
		{
			if (bound is DateTime time)
				return (int)Math.Round((BarStart(time) - latest).TotalMinutes / Span);
			return Convert.ToInt32(bound, CultureInfo.InvariantCulture);
		}

		private DateTime BarStart(DateTime t) => m_Request.HistoricalPeriod switch
		{
			hpIntraday => t.Date.AddMinutes(Math.Floor(t.TimeOfDay.TotalMinutes / Minutes) * Minutes),
			hpDaily => t.Date,
			hpWeekly => t.Date.AddDays(-(int)t.DayOfWeek),
			_ => new DateTime(t.Year, (t.Month - 1) / m_Request.Months * m_Request.Months + 1, 1)
		};

		/// <summary>The step of the instrument's price walk at a bar.</summary>
		private long WalkStep(DateTime bar) => (long)Math.Round((bar - new DateTime(2000, 1, 1)).TotalMinutes / Span);

		/// <summary>The instrument's price in a bar: its walk's at the bar, moved by a few ticks at each later tick.</summary>
		private double Price(DateTime bar, int tick)
		{
			long step = WalkStep(bar);
			double ticks = tick == 0 ? 0 : Math.Round((Market.Noise(Market.Seed(m_Instrument.FullName), step * 7919 + tick) - 0.5) * 8);
			return Math.Round(m_Instrument.PriceAt(step) + ticks * m_Instrument.TickSize, 10);
		}

		/// <summary>Runs the definition over the points: each point's trades row and statistics record.</summary>
		private void Recalculate()
		{
			int fast = (int)m_Request.Number("Fast", 3), slow = (int)m_Request.Number("Slow", 8), quantity = (int)m_Request.Number("Qty", 1);
			double target = m_Request.Number("Target", 10), stop = m_Request.Number("Stop", 10);
			double tickSize = m_Instrument.TickSize, pointValue = m_Instrument.TickValue / tickSize;
			double commission = Convert.ToDouble(Definition.Commission, CultureInfo.InvariantCulture);
			bool perTrade = Definition.CommissionType == "Per trade";
			int lookback = Math.Min(Math.Max(Math.Max(fast, slow), 1), 1000);
			var sums = new List<double> { 0 };
			for (int j = lookback; j > 0; j--)
				sums.Add(sums[sums.Count - 1] + Price(m_Request.Step(m_Points[0].Time, -j), 0));
			foreach (var point in m_Points)
				sums.Add(sums[sums.Count - 1] + point.Price);
			double Average(int end, int n) => (sums[end + 1] - sums[end + 1 - n]) / n;

			var open = new Dictionary<QUAREVIATradingSystemTradeDefinition, List<TradeEntry>>();
			var figures = new Figures();
			var rows = new List<QUAREVIATradingSystemTradesRow>();
			var records = new List<QUAREVIATradingSystemStatistics>();
			for (int i = 0; i < m_Points.Count; i++)
			{
				var point = m_Points[i];
				int at = i + lookback;
				double before = Average(at - 1, fast) - Average(at - 1, slow), now = Average(at, fast) - Average(at, slow);
				bool up = before <= 0 && now > 0, down = before >= 0 && now < 0;
				var row = new TradesRow(point.Time, point.Offset);
				foreach (TradeDefinition definition in Definition.TradeDefinitions)
				{
					var trade = new Trade(definition, row);
					row.Add(trade);
					int dir = definition.Side == eTradeSide.tsBuy ? 1 : -1;
					if (!open.TryGetValue(definition, out List<TradeEntry> positions))
						open[definition] = positions = new List<TradeEntry>();
					bool exited = false;
					foreach (ExitDefinition exitDefinition in definition.Exits)
					{
						var exit = new TradeExit(exitDefinition, trade);
						trade.Exits.Add(exit);
						if (exited || positions.Count == 0)
							continue;
						double average = positions.Average(e => e.Level);
						double level = exitDefinition.Rule == "target" ? average + dir * target * tickSize : average - dir * stop * tickSize;
						bool fire = exitDefinition.Rule == "cross" ? (dir > 0 ? down : up)
							: exitDefinition.Rule == "target" ? dir * (point.Price - level) >= 0 : dir * (point.Price - level) <= 0;
						if (!fire)
							continue;
						exit.Fill(exitDefinition.Rule == "cross" ? point.Price : Math.Round(level, 10), positions.Sum(e => e.Quantity), exitDefinition.OrderType, -dir, tickSize);
						foreach (TradeEntry entry in positions)
						{
							entry.RelatedExitsList.Add(exit);
							exit.RelatedEntriesList.Add(entry);
							double profit = (exit.Level - entry.Level) * dir * entry.Quantity * pointValue - (perTrade ? commission : commission * entry.Quantity);
							figures.Close(dir, profit, i - entry.Bar);
						}
						positions.Clear();
						exited = true;
					}
					if ((dir > 0 ? up : down) && (positions.Count == 0 || definition.AllowPyramids) && (!exited || definition.AllowEntryOnExit))
					{
						trade.Entry.Fill(point.Price, quantity, definition.OrderType, dir, tickSize);
						trade.Entry.Bar = i;
						positions.Add(trade.Entry);
					}
					trade.IsActive = positions.Count > 0;
				}
				var held = open.SelectMany(o => o.Value.Select(e => (Dir: o.Key.Side == eTradeSide.tsBuy ? 1 : -1, Entry: e))).ToList();
				figures.Mark(held.Sum(h => h.Dir * (point.Price - h.Entry.Level) * h.Entry.Quantity * pointValue), held.Sum(h => h.Dir * h.Entry.Quantity));
				rows.Add(row);
				records.Add(new TradingSystemStatistics(point.Time, point.Offset, figures.Copy(), m_Request));
			}
			TradesRows = new TradesRecords(rows);
			Statistics = new StatisticsRecords(records);
		}
	}

	internal sealed class StatisticsRecords : Items<QUAREVIATradingSystemStatistics>, QUAREVIATradingSystemStatisticsCollection
	{
		internal StatisticsRecords(IEnumerable<QUAREVIATradingSystemStatistics> items) : base(items) { }
	}

	internal sealed class TradesRecords : Items<QUAREVIATradingSystemTradesRow>, QUAREVIATradingSystemTradesRows
	{
		internal TradesRecords(IEnumerable<QUAREVIATradingSystemTradesRow> items) : base(items) { }
	}

	internal sealed class TradingSystemStatistics : QUAREVIATradingSystemStatistics
	{
		private readonly Figures m_Figures;
		private readonly TradingSystemRequest m_Request;

		internal TradingSystemStatistics(DateTime time, int offset, Figures figures, TradingSystemRequest request)
		{
			Timestamp = time;
			TimestampOffset = offset;
			m_Figures = figures;
			m_Request = request;
		}

		public DateTime Timestamp { get; }
		public int TimestampOffset { get; }
		public object OpenPosition => m_Figures.Position;

		/// <summary>The statistic's value, invalid for a statistic the request doesn't include.</summary>
		public object Value(eTradingSystemStatistic statistic) => m_Request.IsStatisticIncluded(statistic) ? m_Figures.Value(statistic) : CQGCELClass.InvalidDouble;
	}

	internal sealed class TradesRow : TSNamed<QUAREVIATradingSystemTrade>, QUAREVIATradingSystemTradesRow
	{
		internal TradesRow(DateTime time, int offset) : base(new QUAREVIATradingSystemTrade[0], t => t.Definition.Name)
		{
			Timestamp = time;
			TimestampOffset = offset;
		}

		public DateTime Timestamp { get; }
		public int TimestampOffset { get; }
	}

	internal sealed class Trade : QUAREVIATradingSystemTrade
	{
		internal readonly TradeExits Exits = new TradeExits();

		internal Trade(TradeDefinition definition, TradesRow row)
		{
			Definition = definition;
			Timestamp = row.Timestamp;
			TimestampOffset = row.TimestampOffset;
			Entry = new TradeEntry(definition, this);
		}

		internal TradeEntry Entry { get; }
		public QUAREVIATradingSystemTradeDefinition Definition { get; }
		public DateTime Timestamp { get; }
		public int TimestampOffset { get; }
		public bool Signaled => Entry.Signal || Exits.Cast<QUAREVIATradeExit>().Any(x => x.Signal);
		public bool IsActive { get; internal set; }
		public QUAREVIATradeEntry TradeEntry => Entry;
		public QUAREVIATradeExits TradeExits => Exits;
	}

	internal sealed class TradeExits : TSNamed<QUAREVIATradeExit>, QUAREVIATradeExits
	{
		internal TradeExits() : base(new QUAREVIATradeExit[0], x => x.Definition.Name) { }
	}

	internal sealed class TradeEntries : Items<QUAREVIATradeEntry>, QUAREVIATradeEntries
	{
		internal TradeEntries() : base(new QUAREVIATradeEntry[0]) { }
	}

	/// <summary>An entry's or exit's order in a record: set only when it signaled.</summary>
	internal abstract class TradeSignal
	{
		protected TradeSignal(Trade trade)
		{
			Trade = trade;
		}

		public QUAREVIATradingSystemTrade Trade { get; }
		public bool Signal { get; private set; }
		public double Price { get; private set; } = CQGCELClass.InvalidDouble;
		public int Quantity { get; private set; } = CQGCELClass.InvalidInt;
		public double StopLimitPrice { get; private set; } = CQGCELClass.InvalidDouble;

		/// <summary>The price the signal fired at: a stop or stop-limit order's stop, any other's limit or market price.</summary>
		internal double Level { get; private set; }

		/// <summary>
		/// Signals an order of that many contracts at the level: Price holds the limit (a stop-limit
		/// order's is 2 ticks beyond its stop), StopLimitPrice a stop or stop-limit order's stop.
		/// </summary>
		internal void Fill(double level, int quantity, eOrderType orderType, int orderDir, double tickSize)
		{
			Signal = true;
			Level = level;
			Price = orderType == eOrderType.otStopLimit ? Math.Round(level + orderDir * 2 * tickSize, 10) : level;
			Quantity = quantity;
			if (orderType == eOrderType.otStop || orderType == eOrderType.otStopLimit)
				StopLimitPrice = level;
		}
	}

	internal sealed class TradeEntry : TradeSignal, QUAREVIATradeEntry
	{
		internal readonly TradeExits RelatedExitsList = new TradeExits();

		internal TradeEntry(TradeDefinition definition, Trade trade) : base(trade)
		{
			Definition = definition;
		}

		/// <summary>The point that the entry signaled at.</summary>
		internal int Bar { get; set; }
		public QUAREVIATradeEntryDefinition Definition { get; }
		public QUAREVIATradeExits RelatedExits => RelatedExitsList;
	}

	internal sealed class TradeExit : TradeSignal, QUAREVIATradeExit
	{
		internal readonly TradeEntries RelatedEntriesList = new TradeEntries();

		internal TradeExit(ExitDefinition definition, Trade trade) : base(trade)
		{
			Definition = definition;
		}

		public QUAREVIATradeExitDefinition Definition { get; }
		public QUAREVIATradeEntries RelatedEntries => RelatedEntriesList;
	}

	/// <summary>The running figures of all trades up to a record, that the statistics are read from.</summary>
	internal sealed class Figures
	{
		private const double Capital = 100000;
		private const double Invalid = CQGCELClass.InvalidDouble;
		internal int Position;
		private int m_Records, m_Closed, m_Wins, m_Losses, m_Even, m_Streak, m_MaxWinStreak, m_MaxLossStreak, m_BarsWin, m_BarsLoss, m_Bars, m_MaxBars, m_Up, m_Down, m_Zero;
		private double m_ClosedLongProfit, m_ClosedShortProfit, m_OpenProfit, m_GrossProfit, m_GrossLoss, m_MaxWin, m_MaxLoss;
		private double m_Peak, m_MaxDrawdown, m_MinDrawdown = Invalid, m_Net, m_Sum, m_SumSq, m_SumDownSq, m_SumUp, m_SumDown;

		private double ClosedProfit => m_ClosedLongProfit + m_ClosedShortProfit;
		private double Total => ClosedProfit + m_OpenProfit;
		private double Drawdown => m_Peak - Total;

		internal Figures Copy() => (Figures)MemberwiseClone();

		internal void Close(int dir, double profit, int bars)
		{
			m_Closed++;
			m_Bars += bars;
			m_MaxBars = Math.Max(m_MaxBars, bars);
			if (dir > 0)
				m_ClosedLongProfit += profit;
			else
				m_ClosedShortProfit += profit;
			if (profit > 0)
			{
				m_Wins++;
				m_GrossProfit += profit;
				m_BarsWin += bars;
				m_MaxWin = Math.Max(m_MaxWin, profit);
				m_Streak = Math.Max(m_Streak, 0) + 1;
				m_MaxWinStreak = Math.Max(m_MaxWinStreak, m_Streak);
			}
			else if (profit < 0)
			{
				m_Losses++;
				m_GrossLoss += profit;
				m_BarsLoss += bars;
				m_MaxLoss = Math.Min(m_MaxLoss, profit);
				m_Streak = Math.Min(m_Streak, 0) - 1;
				m_MaxLossStreak = Math.Max(m_MaxLossStreak, -m_Streak);
			}
			else
				m_Even++;
		}

		/// <summary>Ends a record: the open trades' profit and the position.</summary>
		internal void Mark(double openProfit, int position)
		{
			double before = Total;
			m_OpenProfit = openProfit;
			Position = position;
			m_Records++;
			m_Net = Total - before;
			m_Sum += m_Net;
			m_SumSq += m_Net * m_Net;
			if (m_Net > 0)
			{
				m_Up++;
				m_SumUp += m_Net;
			}
			else if (m_Net < 0)
			{
				m_Down++;
				m_SumDown += m_Net;
				m_SumDownSq += m_Net * m_Net;
			}
			else
				m_Zero++;
			m_Peak = Math.Max(m_Peak, Total);
			m_MaxDrawdown = Math.Max(m_MaxDrawdown, Drawdown);
			if (Drawdown > 0)
				m_MinDrawdown = m_MinDrawdown == Invalid ? Drawdown : Math.Min(m_MinDrawdown, Drawdown);
		}

		private static double Ratio(double value, double count) => count != 0 ? value / count : Invalid;

		internal object Value(eTradingSystemStatistic statistic)
		{
			double avgWin = Ratio(m_GrossProfit, m_Wins), avgLoss = Ratio(m_GrossLoss, m_Losses);
			double mean = m_Sum / m_Records, stdev = m_Records > 1 ? Math.Sqrt(Math.Max(0, (m_SumSq - m_Sum * mean) / (m_Records - 1))) : Invalid;
			double sharpe = stdev > 0 ? mean / stdev * Math.Sqrt(m_Records) : Invalid;
			double sortino = m_SumDownSq > 0 ? mean / Math.Sqrt(m_SumDownSq / m_Records) * Math.Sqrt(m_Records) : Invalid;
			double adjusted = (m_Wins > 0 ? (m_Wins - Math.Sqrt(m_Wins)) * avgWin : 0) + (m_Losses > 0 ? (m_Losses + Math.Sqrt(m_Losses)) * avgLoss : 0);
			object value = statistic switch
			{
				tssAvgLoss => avgLoss,
				tssAvgWin or tssWinAvgTP => avgWin,
				tssAvgTrade => Ratio(ClosedProfit, m_Closed),
				tssNumberOfLoses or tssNumLosses => m_Losses,
				tssNumberOfTrades or tssNumTrades => m_Closed,
				tssNumberOfWins or tssNumWins => m_Wins,
				tssConsecLosesNum or tssLongestLoss => m_MaxLossStreak,
				tssConsecWinsNum => m_MaxWinStreak,
				tssMaximumLose or tssLargestLoserTrade or tssMinTrade => m_MaxLoss,
				tssMaximumWin or tssLargestWinnerTrade or tssMaxTrade => m_MaxWin,
				tssAvgBarsInWinners or tssWinAvgBar => Ratio(m_BarsWin, m_Wins),
				tssAvgBarsInLosers or tssLossAvgBar => Ratio(m_BarsLoss, m_Losses),
				tssAvgNumOfBars or tssAvgBar => Ratio(m_Bars, m_Closed),
				tssMaxBar => m_MaxBars,
				tssAdjProfit => adjusted,
				tssAdjProfitRiskFreeRate => adjusted - Capital * 0.02 * m_Records / 252,
				tssAdjSrotinoRatio => sortino,
				tssAdjSharpeRatio or tssSharpeRatio => sharpe,
				tssProfitFactor => Ratio(m_GrossProfit, -m_GrossLoss),
				tssNetProfit or tssNet or tssCum or tssCumDay => Total,
				tssROAPercent => Ratio(Total * 100, m_MaxDrawdown),
				tssTscForLongs => m_ClosedLongProfit,
				tssTscForShorts => m_ClosedShortProfit,
				tssMaxDrawdown or tssMaxDD => m_MaxDrawdown,
				tssPercentProfitable or tssPercentProfit => Ratio(m_Wins * 100.0, m_Closed),
				tssNetStdev => stdev,
				tssDD => Drawdown,
				tssPayoffRatio => avgWin != Invalid && avgLoss != Invalid ? -avgWin / avgLoss : Invalid,
				tssNumBreakeven => m_Even,
				tssMAXNumberOfRecords => m_Records,
				tssNumUpDays => m_Up,
				tssNumDownDays => m_Down,
				tssNumZeroDays => m_Zero,
				tssAvgWinDay => Ratio(m_SumUp, m_Up),
				tssAvgLossDay => Ratio(m_SumDown, m_Down),
				tssMinDD => m_MinDrawdown,
				tssNetDay => m_Net,
				tssGrossProfit => m_GrossProfit,
				tssGrossLoss => m_GrossLoss,
				_ => Invalid
			};
			return value is double d && d != Invalid ? Math.Round(d, 2) : value;
		}
	}
}
