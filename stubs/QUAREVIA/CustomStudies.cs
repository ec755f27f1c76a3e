// Stand-in for the platform's API engine: custom studies. Their definitions (name, abbreviation,
// calculation, curves, parameters) are the market file's "customstudy" and "customstudyparameter"
// records. A study's records are computed from its request (base expression, period, range,
// parameters) on the market's price walk, and kept current on the engine's timer while the
// request has its updates enabled.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace QUAREVIA
{
	public partial interface QUAREVIACustomStudyDefinitions : IEnumerable
	{
		QUAREVIACustomStudyDefinition ItemByName(string custom_study_name);
	}

	public partial interface QUAREVIACustomStudyDefinition
	{
		string Name { get; }
		string Abbreviation { get; }
		QUAREVIAParameterDefinitions ParameterDefinitions { get; }
		QUAREVIACurveDefinitions CurveDefinitions { get; }
	}

	public partial interface QUAREVIACurveDefinitions : IEnumerable
	{
	}

	public partial interface QUAREVIACurveDefinition
	{
		string Name { get; }
	}

	public partial interface QUAREVIACustomStudyRequest : IUserFormulaRequest
	{
		QUAREVIACustomStudyDefinition Definition { get; }
	}

	public partial interface QUAREVIACustomStudies
	{
		QUAREVIACustomStudy ItemById(string id_);
	}

	public partial interface QUAREVIACustomStudy
	{
		string Id { get; }
		int Count { get; }
		QUAREVIACurves this[int index] { get; }
		int IndexForDate(DateTime date_);
		Tags Tag { get; }
		QUAREVIACustomStudyRequest Request { get; }
		QUAREVIAError LastError { get; }
		eRequestStatus Status { get; }
		DateTime StartTimestamp { get; }
		DateTime EndTimestamp { get; }
		QUAREVIACurveHeaders CurveHeaders { get; }
	}

	public partial interface QUAREVIACurveHeaders
	{
		int Count { get; }
		string this[int index] { get; }
	}

	public partial interface QUAREVIACurves
	{
		DateTime Timestamp { get; }
		int Count { get; }
		object this[int index] { get; }
	}

	public partial class CQGCELClass
	{
		private readonly List<CustomStudy> m_CustomStudies = new List<CustomStudy>();
		private int m_CustomStudyNumber;

		public QUAREVIACustomStudies AllCustomStudies => new CustomStudies(m_CustomStudies);

		public void RequestCustomStudyDefinitions()
		{
			CustomStudyDefinitions definitions = CustomStudyDefinitionsOfMarket();
			Raise(() => CustomStudyDefinitionsResolved?.Invoke(definitions, null));
		}

		/// <summary>A request for the definition of that name or abbreviation, with its defaults.</summary>
		public QUAREVIACustomStudyRequest CreateCustomStudyRequest(string name_or_abbr)
		{
			CustomStudyDefinition definition = CustomStudyDefinitionsOfMarket().Find(name_or_abbr);
			if (definition == null)
				throw new ArgumentException("Unknown custom study: '" + name_or_abbr + "'", nameof(name_or_abbr));
			return new CustomStudyRequest(definition);
		}

		/// <summary>
		/// The study at once, in AllCustomStudies and pending; its records, Status and LastError
		/// come with CustomStudyResolved.
		/// </summary>
		public QUAREVIACustomStudy RequestCustomStudy(QUAREVIACustomStudyRequest quarevia_custom_study_request)
		{
			if (m_CustomStudyNumber == 0)
				Tick += () => UpdateCustomStudies(m_Environment.LineTime);
			var study = new CustomStudy("CustomStudy" + ++m_CustomStudyNumber, (CustomStudyRequest)quarevia_custom_study_request);
			m_CustomStudies.Add(study);
			RaiseFor(study, () =>
			{
				study.Resolve(Market, m_Environment.LineTime);
				CustomStudyResolved?.Invoke(study, study.LastError);
			});
			return study;
		}

		public void RemoveCustomStudy(QUAREVIACustomStudy quarevia_custom_study)
		{
			m_CustomStudies.Remove(quarevia_custom_study as CustomStudy);
		}

		public void RemoveAllCustomStudies()
		{
			m_CustomStudies.Clear();
		}

		/// <summary>
		/// What the timer does for the studies whose updates are on: recomputes each at the line
		/// time and tells what changed (records gone from the start of a sliding range, the newest
		/// record added, those skipped since the last update inserted before it, records whose
		/// values moved updated).
		/// </summary>
		internal void UpdateCustomStudies(DateTime lineTime)
		{
			foreach (CustomStudy study in m_CustomStudies.Where(s => s.Live(lineTime)).ToList())
			{
				List<Curves> old = study.Records;
				study.Compute(lineTime);
				List<Curves> fresh = study.Records;
				int removed = old.Count(r => r.Timestamp < fresh[0].Timestamp);
				int same = Math.Min(old.Count - removed, fresh.Count);
				for (int i = 0; i < removed; i++)
					RaiseFor(study, () => CustomStudyRemoved?.Invoke(study, 0));
				if (same < fresh.Count)
					RaiseFor(study, () => CustomStudyAdded?.Invoke(study));
				for (int i = same; i < fresh.Count - 1; i++)
				{
					int index = i;
					RaiseFor(study, () => CustomStudyInserted?.Invoke(study, index));
				}
				for (int i = 0; i < same; i++)
				{
					int index = i;
					if (!fresh[i].SameAs(old[i + removed]))
						RaiseFor(study, () => CustomStudyUpdated?.Invoke(study, index));
				}
			}
		}

		/// <summary>Raises a study's event only while the study is still there.</summary>
		private void RaiseFor(CustomStudy study, Action raise) => RaiseWhile(() => m_CustomStudies.Contains(study), raise);

		private CustomStudyDefinitions CustomStudyDefinitionsOfMarket()
		{
			IReadOnlyList<string[]> parameters = Market.Rows("customstudyparameter");
			return new CustomStudyDefinitions(Market.Rows("customstudy").Select(f => new CustomStudyDefinition(f, parameters)));
		}
	}

	internal sealed class CustomStudyDefinitions : Items<QUAREVIACustomStudyDefinition>, QUAREVIACustomStudyDefinitions
	{
		internal CustomStudyDefinitions(IEnumerable<QUAREVIACustomStudyDefinition> items) : base(items)
		{
		}

		/// <summary>The definition of that name; null for any other.</summary>
		public QUAREVIACustomStudyDefinition ItemByName(string custom_study_name) => m_Items.FirstOrDefault(d => d.Name == custom_study_name);

		internal CustomStudyDefinition Find(string nameOrAbbreviation) => (CustomStudyDefinition)m_Items.FirstOrDefault(d => d.Name == nameOrAbbreviation || d.Abbreviation == nameOrAbbreviation);
	}

	/// <summary>
	/// One definition from the fields: name, abbreviation, calculation (Envelope: the average of
	/// the last Period closes with bands Percent above and below; Momentum: the close less the
	/// close Period bars back), curve names (comma separated); its parameters from the records
	/// that name it.
	/// </summary>
	internal sealed class CustomStudyDefinition : QUAREVIACustomStudyDefinition
	{
		internal CustomStudyDefinition(string[] f, IEnumerable<string[]> parameters)
		{
			Name = f[0];
			Abbreviation = f[1];
			Calculation = f[2];
			Curves = f[3].Split(',');
			ParameterDefinitions = new ParameterDefinitions(parameters.Where(p => p[0] == Name).Select(p => new ParameterDefinition(p)));
			CurveDefinitions = new CurveDefinitions(Curves.Select(c => new CurveDefinition(c)));
		}

		public string Name { get; }
		public string Abbreviation { get; }
		public QUAREVIAParameterDefinitions ParameterDefinitions { get; }
		public QUAREVIACurveDefinitions CurveDefinitions { get; }
		internal string Calculation { get; }
		internal string[] Curves { get; }
	}

	internal sealed class CurveDefinitions : Items<QUAREVIACurveDefinition>, QUAREVIACurveDefinitions
	{
		internal CurveDefinitions(IEnumerable<QUAREVIACurveDefinition> items) : base(items)
		{
		}
	}

	internal sealed class CurveDefinition : QUAREVIACurveDefinition
	{
		internal CurveDefinition(string name)
		{
			Name = name;
		}

		public string Name { get; }
	}

	/// <summary>A request with the shared defaults; updates on, real time, a date end's bar included.</summary>
	internal sealed class CustomStudyRequest : UserFormulaRequest, QUAREVIACustomStudyRequest
	{
		internal CustomStudyRequest(CustomStudyDefinition definition) : base(definition.ParameterDefinitions)
		{
			Def = definition;
			UpdatesEnabled = true;
			IncludeEnd = true;
			SubscriptionLevel = eTimeSeriesSubscriptionLevel.eTSSL_RealTime;
			RecalcPeriod = 1;
		}

		internal CustomStudyDefinition Def { get; }
		public QUAREVIACustomStudyDefinition Definition => Def;

		/// <summary>Setting it asks for intraday bars of that many minutes.</summary>
		public override int IntradayPeriod
		{
			get => base.IntradayPeriod;
			set
			{
				base.IntradayPeriod = value;
				HistoricalPeriod = eHistoricalPeriod.hpIntraday;
			}
		}

		/// <summary>The start of the bar that holds t: a multiple of the period, a day, a Monday, a month.</summary>
		internal DateTime BarStart(DateTime t)
		{
			switch (HistoricalPeriod)
			{
				case eHistoricalPeriod.hpIntraday:
					return new DateTime(t.Ticks - t.Ticks % (TimeSpan.TicksPerMinute * IntradayPeriod));
				case eHistoricalPeriod.hpDaily:
					return t.Date;
				case eHistoricalPeriod.hpWeekly:
					return t.Date.AddDays(-(t.Date.Ticks / TimeSpan.TicksPerDay % 7));
				default:
					return new DateTime(t.Year, (t.Month - 1) / Months * Months + 1, 1);
			}
		}
	}

	internal sealed class CustomStudies : QUAREVIACustomStudies
	{
		private readonly List<CustomStudy> m_Studies;

		internal CustomStudies(List<CustomStudy> studies)
		{
			m_Studies = studies;
		}

		/// <summary>The study with that Id; null once it is removed.</summary>
		public QUAREVIACustomStudy ItemById(string id_) => m_Studies.FirstOrDefault(s => s.Id == id_);
	}

	internal sealed class CustomStudy : QUAREVIACustomStudy
	{
		/// <summary>The most records a study holds: the latest of its range.</summary>
		private const int MaxRecords = 5000;
		private MarketInstrument m_Instrument;
		private DateTime m_Computed;

		internal CustomStudy(string id, CustomStudyRequest request)
		{
			Id = id;
			Req = request;
		}

		internal CustomStudyRequest Req { get; }
		internal List<Curves> Records { get; private set; } = new List<Curves>();
		public string Id { get; }
		public int Count => Records.Count;
		public QUAREVIACurves this[int index] => Records[index];
		public Tags Tag { get; } = new Tags();
		public QUAREVIACustomStudyRequest Request => Req;
		public QUAREVIAError LastError { get; private set; }
		public eRequestStatus Status { get; private set; } = eRequestStatus.rsPending;
		public DateTime StartTimestamp => Count > 0 ? Records[0].Timestamp : CQGCELClass.InvalidDate;
		public DateTime EndTimestamp => Count > 0 ? Records[Count - 1].Timestamp : CQGCELClass.InvalidDate;
		public QUAREVIACurveHeaders CurveHeaders => new CurveHeaders(Req.Def.Curves);

		/// <summary>The index of the record whose bar holds the date; invalid before the first bar or after the last.</summary>
		public int IndexForDate(DateTime date_)
		{
			if (Count == 0 || date_ < StartTimestamp || date_ >= Req.Step(EndTimestamp, 1))
				return CQGCELClass.InvalidInt;
			return Records.FindLastIndex(r => r.Timestamp <= date_);
		}

		/// <summary>Computes the records at the line time, or fails with the error for what the request got wrong.</summary>
		internal void Resolve(Market market, DateTime lineTime)
		{
			m_Instrument = market.FindInstrument(Req.BaseExpression);
			string error = null;
			if (m_Instrument == null)
				LastError = new Error(CQGCELClass.IncorrectSymbolCode, "Incorrect symbol: " + Req.BaseExpression);
			else if (Req.HistoricalPeriod == eHistoricalPeriod.hpIntraday && Req.IntradayPeriod < 1)
				error = "Incorrect intraday period: " + Req.IntradayPeriod;
			else if (Req.Def.ParameterDefinitions.Cast<QUAREVIAParameterDefinition>().Any(p => p.Type == eUserFormulaParameterType.ufptInteger && Convert.ToInt32(Req.Parameter[p.Name]) < 1))
				error = "Incorrect parameter value: a number of bars must be 1 or more";
			else
			{
				try
				{
					Compute(lineTime);
				}
				catch (ArgumentOutOfRangeException)
				{
				}
				if (Count == 0)
					error = "No data in the requested range";
			}
			if (error != null)
				LastError = new Error(0, error);
			Status = LastError == null ? eRequestStatus.rsSuccess : eRequestStatus.rsFailed;
		}

		/// <summary>Whether the timer updates the study now: resolved, updates on, and for a recalc level once its period has passed.</summary>
		internal bool Live(DateTime lineTime)
		{
			if (Status != eRequestStatus.rsSuccess || !Req.UpdatesEnabled || Req.SubscriptionLevel == eTimeSeriesSubscriptionLevel.eTSSL_None)
				return false;
			return Req.SubscriptionLevel != eTimeSeriesSubscriptionLevel.tsslUpdateSnapshotsPerRecalcPeriod || lineTime >= m_Computed.AddMinutes(Req.RecalcPeriod);
		}

		/// <summary>
		/// The records of the bars between RangeStart and RangeEnd (a bar offset, 0 the current bar,
		/// or a date), up to the current bar; the end's bar left out for a date end without IncludeEnd.
		/// </summary>
		internal void Compute(DateTime lineTime)
		{
			if (lineTime < m_Computed)
				lineTime = m_Computed;
			m_Computed = lineTime;
			DateTime current = Req.BarStart(lineTime);
			DateTime start = Position(Req.RangeStart, current);
			DateTime end = Position(Req.RangeEnd, current);
			if (Req.RangeEnd is DateTime && !Req.IncludeEnd)
				end = Req.Step(end, -1);
			DateTime first = start < end ? start : end;
			DateTime last = start < end ? end : start;
			if (last > current)
				last = current;
			var records = new List<Curves>();
			for (DateTime t = last; t >= first && records.Count < MaxRecords; t = Req.Step(t, -1))
				records.Add(new Curves(t, Values(t, lineTime)));
			records.Reverse();
			Records = records;
		}

		private DateTime Position(object position, DateTime current)
		{
			return position is DateTime date ? Req.BarStart(date) : Req.Step(current, Convert.ToInt32(position));
		}

		/// <summary>The curves of the bar that starts at t, from the closes of its bar and the bars before.</summary>
		private object[] Values(DateTime t, DateTime lineTime)
		{
			int period = Convert.ToInt32(Req.Parameter["Period"]);
			switch (Req.Def.Calculation)
			{
				case "Envelope":
					double average = Enumerable.Range(0, period).Sum(n => Close(Req.Step(t, -n), lineTime)) / period;
					double band = average * Convert.ToDouble(Req.Parameter["Percent"]) / 100;
					return new object[] { Math.Round(average + band, 4), Math.Round(average, 4), Math.Round(average - band, 4) };
				default:
					return new object[] { Math.Round(Close(t, lineTime) - Close(Req.Step(t, -period), lineTime), 4) };
			}
		}

		/// <summary>The price at the end of the bar that starts at t, or at the line time for the current bar.</summary>
		private double Close(DateTime t, DateTime lineTime)
		{
			DateTime end = Req.Step(t, 1);
			return m_Instrument.PriceAt((long)((end < lineTime ? end : lineTime) - Epoch).TotalSeconds);
		}

		private static readonly DateTime Epoch = new DateTime(2000, 1, 1);
	}

	internal sealed class CurveHeaders : Items<string>, QUAREVIACurveHeaders
	{
		internal CurveHeaders(IEnumerable<string> items) : base(items)
		{
		}
	}

	/// <summary>One record of a study: the bar's timestamp and one value per curve.</summary>
	internal sealed class Curves : Items<object>, QUAREVIACurves
	{
		internal Curves(DateTime timestamp, IEnumerable<object> values) : base(values)
		{
			Timestamp = timestamp;
		}

		public DateTime Timestamp { get; }

		internal bool SameAs(Curves other) => m_Items.SequenceEqual(other.m_Items);
	}
}
