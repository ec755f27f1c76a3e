// Stand-in for the platform's API engine: what the requests of user formulas (conditions, custom
// studies, trading systems) share: the request's settings and the bars that its range covers.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace QUAREVIA
{
	/// <summary>The settings that the requests of conditions, custom studies and trading systems share.</summary>
	public interface IUserFormulaRequest
	{
		Tags Parameter { get; }
		string BaseExpression { get; set; }
		object RangeStart { get; set; }
		object RangeEnd { get; set; }
		int IntradayPeriod { get; set; }
		eHistoricalPeriod HistoricalPeriod { get; set; }
		bool UpdatesEnabled { get; set; }
		bool IncludeEnd { get; set; }
		object SessionsFilter { get; set; }
		eTimeSeriesContinuationType Continuation { get; set; }
		bool EqualizeCloses { get; set; }
		int DaysBeforeExpiration { get; set; }
		eSessionFlag SessionFlags { get; set; }
		eTimeSeriesSubscriptionLevel SubscriptionLevel { get; set; }
		int RecalcPeriod { get; set; }
	}

	/// <summary>
	/// A request's settings with their defaults. Its range is in bars of its period, numbered from
	/// Epoch: an Integer is an offset from the current bar (0, -1 ...), a Date the bar holding it.
	/// </summary>
	internal abstract class UserFormulaRequest : IUserFormulaRequest
	{
		internal static readonly DateTime Epoch = new DateTime(2000, 1, 3);
		private static readonly int[] s_PeriodDays = { 1, 1, 7, 30, 91, 182, 365, 1 };

		protected UserFormulaRequest(QUAREVIAParameterDefinitions definitions)
		{
			Parameter = new Tags(definitions);
		}

		public Tags Parameter { get; }
		public string BaseExpression { get; set; } = "";
		public object RangeStart { get; set; } = 0;
		public object RangeEnd { get; set; } = -10;
		public int IntradayPeriod { get; set; } = 1;
		public eHistoricalPeriod HistoricalPeriod { get; set; }
		public bool UpdatesEnabled { get; set; }
		public bool IncludeEnd { get; set; }
		public object SessionsFilter { get; set; } = 0;
		public eTimeSeriesContinuationType Continuation { get; set; }
		public bool EqualizeCloses { get; set; }
		public int DaysBeforeExpiration { get; set; }
		public eSessionFlag SessionFlags { get; set; }
		public eTimeSeriesSubscriptionLevel SubscriptionLevel { get; set; }
		public int RecalcPeriod { get; set; }

		/// <summary>Minutes in a bar: the intraday period, or the days of the historical period.</summary>
		internal int BarMinutes => HistoricalPeriod == eHistoricalPeriod.hpIntraday ? Math.Max(1, IntradayPeriod) : 1440 * s_PeriodDays[(int)HistoricalPeriod];

		internal long Bar(DateTime time) => (long)Math.Floor((time - Epoch).TotalMinutes / BarMinutes);

		internal DateTime BarTime(long bar) => Epoch.AddMinutes(bar * BarMinutes);

		/// <summary>The first and last bar of the range at that line time, none past the current bar.</summary>
		internal void Range(DateTime now, out long first, out long last)
		{
			long current = Bar(now);
			long start = RangeStart is DateTime s ? Bar(s) : current + Convert.ToInt64(RangeStart);
			long end = RangeEnd is DateTime e ? Bar(IncludeEnd ? e : e.AddTicks(-1)) : current + Convert.ToInt64(RangeEnd);
			first = Math.Min(start, end);
			last = Math.Min(current, Math.Max(start, end));
		}

		/// <summary>The close of a bar of the instrument; the current bar's is its price at that line time.</summary>
		internal double Close(MarketInstrument instrument, long bar, DateTime now) =>
			instrument.PriceAt(Math.Min((bar + 1) * BarMinutes - 1, (long)(now - Epoch).TotalMinutes));
	}
}
