// Stand-in for the platform's API engine: the commodities each account may trade, from the market
// file's "tradable" records, and the instruments of a commodity, from its "instrument" records.
using System;
using System.Collections.Generic;
using System.Linq;

namespace QUAREVIA
{
	public partial interface QUAREVIACommodities
	{
		int Count { get; }
		string this[int index] { get; }
	}

	public partial interface QUAREVIACommodityInstruments
	{
		int Count { get; }
		string this[int index] { get; }
	}

	public partial class CQGCELClass
	{
		/// <summary>The code of the error answer to an account the trader doesn't have.</summary>
		internal const int UnknownAccountCode = 3;

		/// <summary>
		/// Answers with the commodities the account may trade (0: any of the trader's accounts),
		/// or with the error for an account the trader doesn't have.
		/// </summary>
		public void RequestTradableCommodities(int gw_account_id)
		{
			QUAREVIAError error = gw_account_id != 0 && m_Accounts[gw_account_id] == null ? new Error(UnknownAccountCode, "Unknown account: " + gw_account_id) : null;
			var names = new Names(Market.Rows("tradable").Where(r => gw_account_id == 0 || r[0] == gw_account_id.ToString())
				.SelectMany(r => r[1].Split(',')).Distinct());
			Raise(() => TradableCommoditiesResolved?.Invoke(gw_account_id, names, error));
		}

		/// <summary>
		/// Answers with the full names of the commodity's instruments whose type is in the mask, only
		/// those some account may trade when tradable_only; none for a commodity the market doesn't know.
		/// </summary>
		public void RequestCommodityInstruments(string commodity_name, eInstrumentType instrument_types, bool tradable_only)
		{
			var tradable = Market.Rows("tradable").SelectMany(r => r[1].Split(',')).ToList();
			var names = new Names(Market.Instruments
				.Where(i => string.Equals(i.Commodity, commodity_name, StringComparison.OrdinalIgnoreCase) && (i.Type & instrument_types) != 0 && (!tradable_only || tradable.Contains(i.Commodity)))
				.Select(i => i.FullName));
			Raise(() => CommodityInstrumentsResolved?.Invoke(commodity_name, instrument_types, names));
		}
	}

	internal sealed class Names : Items<string>, QUAREVIACommodities, QUAREVIACommodityInstruments
	{
		internal Names(IEnumerable<string> items) : base(items)
		{
		}
	}
}
