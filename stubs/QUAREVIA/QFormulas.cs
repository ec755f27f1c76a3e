// Stand-in for the platform's API engine: QFormulas and execution patterns. The QFormula
// definitions are the market file's "qformula" records; an execution pattern is a tree of named,
// typed parameters that the program builds up.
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

		/// <summary>A new execution pattern with no parameters.</summary>
		public QUAREVIAExecutionPattern CreateExecutionPattern(QUAREVIAStrategyDefinition quarevia_definition, eOrderType order_type) => new ExecutionPattern();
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
