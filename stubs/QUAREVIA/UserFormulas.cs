// Stand-in for the platform's API engine: what the requests of user formulas (conditions, custom
// studies, trading systems) share: the parameter definitions of a definition, the request's
// settings and the steps from bar to bar.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using static QUAREVIA.eHistoricalPeriod;

namespace QUAREVIA
{
	public interface QUAREVIAParameterDefinitions : IEnumerable
	{
		int Count { get; }
		QUAREVIAParameterDefinition this[int index] { get; }
		QUAREVIAIndexedProperty<QUAREVIAParameterDefinition> ItemByName { get; }
	}

	public interface QUAREVIAParameterDefinition
	{
		string Name { get; }
		string Comment { get; }
		eUserFormulaParameterType Type { get; }
		object DefaultValue { get; }
	}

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
	/// A request's settings with the defaults the requests share (each sets its own others): its
	/// parameters (those never set answer their defaults), the last 11 bars of one minute (range 0
	/// to -10: 0 is the current bar, -n the bar n back).
	/// </summary>
	internal abstract class UserFormulaRequest : IUserFormulaRequest
	{
		protected UserFormulaRequest(QUAREVIAParameterDefinitions definitions)
		{
			Parameter = new Tags(definitions);
		}

		public Tags Parameter { get; }
		public string BaseExpression { get; set; } = "";
		public object RangeStart { get; set; } = 0;
		public object RangeEnd { get; set; } = -10;
		public virtual int IntradayPeriod { get; set; } = 1;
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

		/// <summary>The months of a bar of a monthly, quarterly, semiannual or yearly period.</summary>
		internal int Months => HistoricalPeriod switch { hpMonthly => 1, hpQuarterly => 3, hpSemiannual => 6, _ => 12 };

		/// <summary>The start of the bar n bars after (n < 0: before) the bar that starts at t.</summary>
		internal DateTime Step(DateTime t, int n) => HistoricalPeriod switch
		{
			hpIntraday => t.AddMinutes((double)n * Math.Max(1, IntradayPeriod)),
			hpDaily => t.AddDays(n),
			hpWeekly => t.AddDays(7.0 * n),
			_ => t.AddMonths(n * Months)
		};
	}

	internal sealed class ParameterDefinitions : TSNamed<QUAREVIAParameterDefinition>, QUAREVIAParameterDefinitions
	{
		internal ParameterDefinitions(IEnumerable<QUAREVIAParameterDefinition> items) : base(items, p => p.Name) { }
	}

	/// <summary>A parameter record ("parameter", "customstudyparameter", "tsparam"): definition, name, type, default value, comment.</summary>
	internal sealed class ParameterDefinition : QUAREVIAParameterDefinition
	{
		internal ParameterDefinition(string[] f)
		{
			Name = f[1];
			Type = (eUserFormulaParameterType)Enum.Parse(typeof(eUserFormulaParameterType), f[2]);
			DefaultValue = Type == eUserFormulaParameterType.ufptDouble ? (object)double.Parse(f[3], CultureInfo.InvariantCulture) : int.Parse(f[3], CultureInfo.InvariantCulture);
			Comment = f[4];
		}

		public string Name { get; }
		public string Comment { get; }
		public eUserFormulaParameterType Type { get; }
		public object DefaultValue { get; }
	}
}
