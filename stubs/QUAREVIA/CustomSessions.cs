// Stand-in for the platform's API engine: custom sessions, read from the market file's "session" records.
using System;
using System.Globalization;
using System.Linq;

namespace QUAREVIA
{
	public partial class CQGCELClass
	{
		public void RequestCustomSessions()
		{
			var collection = new SessionsCollection(Market.Rows("session").GroupBy(r => r[0]).Select(g => Sessions.Of(g.Key, g.ToList())));
			Raise(() => CustomSessionsResolved?.Invoke(collection, null));
		}
	}

	internal sealed class SessionsCollection : Items<QUAREVIASessions>, QUAREVIASessionsCollection
	{
		internal SessionsCollection(System.Collections.Generic.IEnumerable<QUAREVIASessions> items) : base(items)
		{
		}
	}

	internal sealed class Sessions : Items<QUAREVIASession>, QUAREVIASessions
	{
		internal Sessions(string name, eSessionType type, System.Collections.Generic.IEnumerable<QUAREVIASession> items) : base(items)
		{
			Name = name;
			Type = type;
		}

		public string Name { get; }
		public eSessionType Type { get; }

		/// <summary>The sessions collection of that name from its "session" records, each session with the collection's type.</summary>
		internal static Sessions Of(string name, System.Collections.Generic.IList<string[]> rows)
		{
			eSessionType type = rows.Count > 0 ? (eSessionType)Enum.Parse(typeof(eSessionType), rows[0][1]) : eSessionType.stRegular;
			return new Sessions(name, type, rows.Select(r => new Session(r.Skip(2).ToArray()) { Type = type }));
		}
	}

	/// <summary>
	/// One session from the fields: name, number, primary flag, activation date (yyyy-MM-dd),
	/// start and end time (HH:mm), working days (day names such as Mon,Tue).
	/// </summary>
	internal sealed partial class Session : QUAREVIASession
	{
		internal Session(string[] f)
		{
			Name = f[0];
			Number = int.Parse(f[1], CultureInfo.InvariantCulture);
			PrimaryFlag = bool.Parse(f[2]);
			ActivationDate = DateTime.ParseExact(f[3], "yyyy-MM-dd", CultureInfo.InvariantCulture);
			StartTime = DateTime.ParseExact(f[4], "HH:mm", CultureInfo.InvariantCulture);
			EndTime = DateTime.ParseExact(f[5], "HH:mm", CultureInfo.InvariantCulture);
			WorkingWeekDays = ParseWeekDays(f[6]);
		}

		public string Name { get; }
		public int Number { get; }
		public bool PrimaryFlag { get; }
		public DateTime ActivationDate { get; }
		public DateTime StartTime { get; }
		public DateTime EndTime { get; }
		public eSessionWeekDays WorkingWeekDays { get; }

		internal static eSessionWeekDays ParseWeekDays(string days)
		{
			eSessionWeekDays mask = 0;
			foreach (string day in days.Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries))
				mask |= (eSessionWeekDays)Enum.Parse(typeof(eSessionWeekDays), "swd" + CultureInfo.InvariantCulture.DateTimeFormat.DayNames.First(n => n.StartsWith(day.Trim())));
			return mask;
		}
	}
}
