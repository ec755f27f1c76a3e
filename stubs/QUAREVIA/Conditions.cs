// Stand-in for the platform's API engine: conditions. The definitions are the market file's
// "condition" records with their "parameter" records. A condition tests its definition's formula
// on each bar of its request's range of the base expression's instrument; the history server
// sends some bars late. While updates are enabled the timer recalculates it: late bars are
// inserted, new bars added, bars that leave a range of offsets removed, changed values updated.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace QUAREVIA
{
	public partial interface QUAREVIAConditionDefinitions : IEnumerable
	{
		QUAREVIAConditionDefinition ItemByName(string condition_name);
	}

	public partial interface QUAREVIAConditionDefinition
	{
		string Name { get; }
		QUAREVIAParameterDefinitions ParameterDefinitions { get; }
	}

	public partial interface QUAREVIAConditionRequest : IUserFormulaRequest
	{
		QUAREVIAConditionDefinition Definition { get; }
	}

	public partial interface QUAREVIAConditions
	{
		QUAREVIACondition ItemById(string id_);
	}

	public partial interface QUAREVIACondition
	{
		string Id { get; }
		int Count { get; }
		QUAREVIAConditionResult this[int index] { get; }
		QUAREVIAConditionRequest Request { get; }
		eRequestStatus Status { get; }
		QUAREVIAError LastError { get; }
		DateTime StartTimestamp { get; }
		DateTime EndTimestamp { get; }
		Tags Tag { get; }
		int IndexForDate(DateTime date_);
	}

	public partial interface QUAREVIAConditionResult
	{
		DateTime Timestamp { get; }
		object Value { get; }
	}

	public partial class CQGCELClass
	{
		private readonly ConditionsCollection m_Conditions = new ConditionsCollection();
		private int m_LastConditionId;

		public QUAREVIAConditions AllConditions => m_Conditions;

		public void RequestConditionDefinitions()
		{
			var definitions = new ConditionDefinitions(Market.Rows("condition").Select(f => new ConditionDefinition(f, Market)));
			Raise(() => ConditionDefinitionsResolved?.Invoke(definitions, null));
		}

		public QUAREVIAConditionRequest CreateConditionRequest(string condition_name)
		{
			string[] f = Market.Rows("condition").FirstOrDefault(r => r[0] == condition_name);
			if (f == null)
				throw new ArgumentException("Incorrect condition name: " + condition_name);
			return new ConditionRequest(new ConditionDefinition(f, Market));
		}

		public QUAREVIACondition RequestCondition(QUAREVIAConditionRequest quarevia_condition_request)
		{
			var condition = new Condition((++m_LastConditionId).ToString(), (ConditionRequest)quarevia_condition_request, Market.FindInstrument(quarevia_condition_request.BaseExpression));
			m_Conditions.Add(condition);
			Tick -= UpdateConditions;
			Tick += UpdateConditions;
			RaiseFor(condition, () =>
			{
				condition.Resolve(m_Environment.LineTime);
				ConditionResolved?.Invoke(condition, condition.LastError);
			});
			return condition;
		}

		public void RemoveCondition(QUAREVIACondition quarevia_condition)
		{
			m_Conditions.Remove((Condition)quarevia_condition);
		}

		public void RemoveAllConditions()
		{
			m_Conditions.Clear();
		}

		/// <summary>Raises an event of a condition unless the condition is removed by then.</summary>
		private void RaiseFor(Condition condition, Action raise) => RaiseWhile(() => m_Conditions.Contains(condition), raise);

		/// <summary>Recalculates each resolved condition with updates enabled and tells the changes.</summary>
		private void UpdateConditions()
		{
			DateTime now = m_Environment.LineTime;
			foreach (Condition condition in m_Conditions.Where(c => c.Request.UpdatesEnabled && c.Status == eRequestStatus.rsSuccess).ToList())
			{
				List<ConditionResult> results = condition.Results, fresh = condition.Compute(now, true);
				var bars = new HashSet<long>(fresh.Select(r => r.Bar));
				for (int i = results.Count - 1; i >= 0; i--)
				{
					if (bars.Contains(results[i].Bar))
						continue;
					results.RemoveAt(i);
					int index = i;
					RaiseFor(condition, () => ConditionRemoved?.Invoke(condition, index));
				}
				for (int i = 0; i < fresh.Count; i++)
				{
					int index = i;
					if (i < results.Count && results[i].Bar == fresh[i].Bar)
					{
						if (results[i].Value.Equals(fresh[i].Value))
							continue;
						results[i] = fresh[i];
						RaiseFor(condition, () => ConditionUpdated?.Invoke(condition, index));
					}
					else if (i == results.Count)
					{
						results.Add(fresh[i]);
						RaiseFor(condition, () => ConditionAdded?.Invoke(condition));
					}
					else
					{
						results.Insert(i, fresh[i]);
						RaiseFor(condition, () => ConditionInserted?.Invoke(condition, index));
					}
				}
			}
		}
	}

	internal sealed class ConditionDefinitions : Items<QUAREVIAConditionDefinition>, QUAREVIAConditionDefinitions
	{
		internal ConditionDefinitions(IEnumerable<QUAREVIAConditionDefinition> items) : base(items)
		{
		}

		public QUAREVIAConditionDefinition ItemByName(string condition_name) => m_Items.FirstOrDefault(d => d.Name == condition_name);
	}

	/// <summary>One definition from the fields: name, formula (average, rising or move: see Condition.Test).</summary>
	internal sealed class ConditionDefinition : QUAREVIAConditionDefinition
	{
		internal ConditionDefinition(string[] f, Market market)
		{
			Name = f[0];
			Formula = f[1];
			ParameterDefinitions = new ParameterDefinitions(market.Rows("parameter").Where(f => f[0] == Name).Select(f => new ParameterDefinition(f)));
		}

		public string Name { get; }
		internal string Formula { get; }
		public QUAREVIAParameterDefinitions ParameterDefinitions { get; }
	}

	/// <summary>
	/// A request with the shared defaults. Its range is in bars of its period, numbered from
	/// Epoch: an Integer is an offset from the current bar (0, -1 ...), a Date the bar holding it.
	/// </summary>
	internal sealed class ConditionRequest : UserFormulaRequest, QUAREVIAConditionRequest
	{
		internal static readonly DateTime Epoch = new DateTime(2000, 1, 3);
		private static readonly int[] s_PeriodDays = { 1, 1, 7, 30, 91, 182, 365, 1 };

		internal ConditionRequest(ConditionDefinition definition) : base(definition.ParameterDefinitions)
		{
			Definition = definition;
		}

		public QUAREVIAConditionDefinition Definition { get; }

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

	internal sealed class ConditionsCollection : List<Condition>, QUAREVIAConditions
	{
		public QUAREVIACondition ItemById(string id_) => Find(c => c.Id == id_);
	}

	internal sealed class Condition : QUAREVIACondition
	{
		private readonly ConditionRequest m_Request;
		private readonly MarketInstrument m_Instrument;
		private readonly HashSet<long> m_Delivered = new HashSet<long>();

		internal Condition(string id, ConditionRequest request, MarketInstrument instrument)
		{
			Id = id;
			m_Request = request;
			m_Instrument = instrument;
		}

		internal List<ConditionResult> Results { get; } = new List<ConditionResult>();
		public string Id { get; }
		public int Count => Results.Count;
		public QUAREVIAConditionResult this[int index] => Results[index];
		public QUAREVIAConditionRequest Request => m_Request;
		public eRequestStatus Status { get; private set; } = eRequestStatus.rsPending;
		public QUAREVIAError LastError { get; private set; }
		public DateTime StartTimestamp => Count > 0 ? Results[0].Timestamp : CQGCELClass.InvalidDate;
		public DateTime EndTimestamp => Count > 0 ? Results[Count - 1].Timestamp : CQGCELClass.InvalidDate;
		public Tags Tag { get; } = new Tags();

		/// <summary>The index of the result holding that time; invalid outside the results.</summary>
		public int IndexForDate(DateTime date_)
		{
			if (Count == 0 || date_ < StartTimestamp || date_ > EndTimestamp)
				return CQGCELClass.InvalidInt;
			return Results.FindLastIndex(r => r.Timestamp <= date_);
		}

		internal void Resolve(DateTime now)
		{
			if (m_Instrument == null)
			{
				Status = eRequestStatus.rsFailed;
				LastError = new Error(CQGCELClass.IncorrectSymbolCode, "Incorrect symbol: " + m_Request.BaseExpression);
				return;
			}
			Results.AddRange(Compute(now, false));
			Status = eRequestStatus.rsSuccess;
		}

		/// <summary>The results of the range at that line time, without the late bars not yet sent; one more is sent when asked.</summary>
		internal List<ConditionResult> Compute(DateTime now, bool sendLateBar)
		{
			m_Request.Range(now, out long first, out long last);
			var results = new List<ConditionResult>();
			for (long bar = first; bar <= last; bar++)
			{
				if (m_Instrument.SendsLate(bar) && !m_Delivered.Contains(bar))
				{
					if (!sendLateBar)
						continue;
					m_Delivered.Add(bar);
					sendLateBar = false;
				}
				results.Add(new ConditionResult(bar, m_Request.BarTime(bar), Test(bar, now)));
			}
			return results;
		}

		/// <summary>
		/// The definition's formula on a bar: average, the close above its average over Length bars;
		/// rising, the close above the close Bars bars before; move, the close at least Percent
		/// percent away from the close before.
		/// </summary>
		private bool Test(long bar, DateTime now)
		{
			double[] p = m_Request.Definition.ParameterDefinitions.Cast<QUAREVIAParameterDefinition>().Select(d => Convert.ToDouble(m_Request.Parameter[d.Name])).ToArray();
			Func<long, double> close = b => m_Request.Close(m_Instrument, b, now);
			switch (((ConditionDefinition)m_Request.Definition).Formula)
			{
				case "average":
					return close(bar) > Enumerable.Range(0, Math.Max(1, (int)Math.Round(p[0]))).Average(k => close(bar - k));
				case "rising":
					return close(bar) > close(bar - Math.Max(1, (long)Math.Round(p[0])));
				default:
					return Math.Abs(close(bar) / close(bar - 1) - 1) * 100 >= p[0];
			}
		}
	}

	internal sealed class ConditionResult : QUAREVIAConditionResult
	{
		internal ConditionResult(long bar, DateTime timestamp, bool value)
		{
			Bar = bar;
			Timestamp = timestamp;
			Value = value;
		}

		internal long Bar { get; }
		public DateTime Timestamp { get; }
		public object Value { get; }
	}
}
