// Stand-in for the platform's API engine: the list that its read-only collections are built on.
using System.Collections;
using System.Collections.Generic;

namespace QUAREVIA
{
	internal class Items<T> : IEnumerable
	{
		protected readonly List<T> m_Items;

		internal Items(IEnumerable<T> items)
		{
			m_Items = new List<T>(items);
		}

		public int Count => m_Items.Count;

		public T this[int index] => m_Items[index];

		public T get_ItemByIndex(int index_) => m_Items[index_];

		public IEnumerator GetEnumerator() => m_Items.GetEnumerator();

		internal void Add(T item) => m_Items.Add(item);

		internal bool Remove(T item) => m_Items.Remove(item);

		internal bool Contains(T item) => m_Items.Contains(item);

		internal void Clear() => m_Items.Clear();
	}
}
