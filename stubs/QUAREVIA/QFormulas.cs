// Stand-in for the platform's API engine: QFormulas, their strategies and execution patterns. The
// QFormula definitions are the market file's "qformula" records; a strategy is a QFormula's, its
// legs the instruments of its expression. An execution pattern is a tree of named, typed parameters
// that the program builds up, or a strategy's default pattern for an order type: its legs worked
// with that type or leaning on them, as the market file's "execpattern" records say.
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace QUAREVIA
{
	public partial interface CQGQFormulaDefinitions : System.Collections.IEnumerable
	{
		int Count { get; }
		/// <summary>The definition with that name; null when there is none.</summary>
		CQGQFormulaDefinition get_ItemByName(string name_);
	}

	public partial interface CQGQFormulaDefinition
	{
		string Name { get; }
		int Number { get; }
		string Expression { get; }
		string ExecutionPattern { get; }
	}

	public partial interface QUAREVIAExecutionPattern
	{
		QUAREVIAExecutionPatternParameters Parameters { get; }
	}

	public partial interface ICQGExecutionPatternParameters
	{
		int Count { get; }
		/// <summary>The parameter of that name, or at that 0-based index; null for a name there is none of.</summary>
		QUAREVIAExecutionPatternParameter this[object index_] { get; }
		QUAREVIAExecutionPatternParameter Add(string name_, eExecutionPatternParameterType type_, string value_ = "");
		/// <summary>Removes the parameter of that name or at that 0-based index.</summary>
		void Remove(object index_);
	}

	public partial interface QUAREVIAExecutionPatternParameter
	{
		string Name { get; }
		eExecutionPatternParameterType Type { get; }
		string Value { get; }
		QUAREVIAExecutionPatternParameters Parameters { get; }
	}

	public partial class CQGCELClass
	{
		/// <summary>Answers with QFormulaDefinitionsResolved: the market's QFormula definitions.</summary>
		public void RequestQFormulaDefinitions()
		{
			var definitions = new QFormulaDefinitions(Market.Rows("qformula").Select(f => new QFormulaDefinition(f)));
			Raise(() => QFormulaDefinitionsResolved?.Invoke(definitions, null));
		}

		/// <summary>The strategy of a QFormula, "Q." and its name; null for a name the market doesn't know.</summary>
		public QUAREVIAStrategyDefinition DefineStrategy(string request_string_)
		{
			string[] formula = Market.Rows("qformula").FirstOrDefault(f => "Q." + f[0] == request_string_);
			return formula == null ? null : new StrategyDefinition(new QFormulaDefinition(formula), Market);
		}

		/// <summary>
		/// Without a definition, a new execution pattern with no parameters. With one, the strategy's
		/// default pattern for the order type: a Legs collection with an item a leg, named by its
		/// instrument, that holds the order type the leg is worked with (a leg that leans on the
		/// worked ones goes at market) and its payup (the record's payup ticks of the leg's tick size).
		/// </summary>
		public QUAREVIAExecutionPattern CreateExecutionPattern(QUAREVIAStrategyDefinition quarevia_definition, eOrderType order_type)
		{
			var pattern = new ExecutionPattern();
			if (quarevia_definition is StrategyDefinition strategy)
			{
				string[] row = Market.Rows("execpattern").First(r => r[0] == strategy.Formula.ExecutionPattern && r[1] == order_type.ToString());
				string[] worked = row[2].Split(',');
				double payup = double.Parse(row[3], CultureInfo.InvariantCulture);
				QUAREVIAExecutionPatternParameters legs = pattern.Parameters.Add("Legs", eExecutionPatternParameterType.eppt_Collection).Parameters;
				for (int i = 0; i < strategy.Legs.Count; i++)
				{
					bool work = worked.Contains((i + 1).ToString(CultureInfo.InvariantCulture));
					QUAREVIAExecutionPatternParameters leg = legs.Add(strategy.Legs[i].FullName, eExecutionPatternParameterType.eppt_CollectionItem).Parameters;
					leg.Add("OrderType", eExecutionPatternParameterType.eppt_String, (work ? order_type : eOrderType.otMarket).ToString());
					leg.Add("Payup", eExecutionPatternParameterType.eppt_Double, (work ? 0 : payup * strategy.Legs[i].TickSize).ToString(CultureInfo.InvariantCulture));
				}
			}
			return pattern;
		}
	}

	internal sealed class QFormulaDefinitions : Items<CQGQFormulaDefinition>, CQGQFormulaDefinitions
	{
		internal QFormulaDefinitions(IEnumerable<CQGQFormulaDefinition> items) : base(items)
		{
		}

		public CQGQFormulaDefinition get_ItemByName(string name_) => m_Items.FirstOrDefault(d => d.Name == name_);
	}

	/// <summary>One definition from the fields: name, number, expression, execution pattern.</summary>
	internal sealed class QFormulaDefinition : CQGQFormulaDefinition
	{
		internal QFormulaDefinition(string[] f)
		{
			Name = f[0];
			Number = int.Parse(f[1], CultureInfo.InvariantCulture);
			Expression = f[2];
			ExecutionPattern = f[3];
		}

		public string Name { get; }
		public int Number { get; }
		public string Expression { get; }
		public string ExecutionPattern { get; }
	}

	/// <summary>The strategy of a QFormula: the definition and its legs, the instruments its expression names.</summary>
	internal sealed class StrategyDefinition : QUAREVIAStrategyDefinition
	{
		internal StrategyDefinition(CQGQFormulaDefinition formula, Market market)
		{
			Formula = formula;
			Legs = formula.Expression.Split(' ').Select(market.FindInstrument).Where(i => i != null).ToList();
		}

		internal CQGQFormulaDefinition Formula { get; }
		internal IReadOnlyList<MarketInstrument> Legs { get; }
	}

	internal sealed class ExecutionPattern : QUAREVIAExecutionPattern
	{
		public QUAREVIAExecutionPatternParameters Parameters { get; } = new PatternParameters();
	}

	internal sealed class PatternParameters : Items<QUAREVIAExecutionPatternParameter>, QUAREVIAExecutionPatternParameters
	{
		internal PatternParameters() : base(new QUAREVIAExecutionPatternParameter[0])
		{
		}

		public QUAREVIAExecutionPatternParameter this[object index_] => index_ is int i ? m_Items[i] : m_Items.FirstOrDefault(p => p.Name == (string)index_);

		public QUAREVIAExecutionPatternParameter Add(string name_, eExecutionPatternParameterType type_, string value_ = "")
		{
			var parameter = new PatternParameter(name_, type_, value_);
			m_Items.Add(parameter);
			return parameter;
		}

		public void Remove(object index_) => m_Items.Remove(this[index_]);
	}

	internal sealed class PatternParameter : QUAREVIAExecutionPatternParameter
	{
		internal PatternParameter(string name, eExecutionPatternParameterType type, string value)
		{
			Name = name;
			Type = type;
			Value = value;
		}

		public string Name { get; }
		public eExecutionPatternParameterType Type { get; }
		public string Value { get; }
		public QUAREVIAExecutionPatternParameters Parameters { get; } = new PatternParameters();
	}
}
