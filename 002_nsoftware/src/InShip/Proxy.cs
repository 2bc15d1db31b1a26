using System;
using System.ComponentModel;
using nsoftware.core;
using nsoftware.core.j2cs;

namespace nsoftware.InShip
{
	/// <summary>
	/// The Proxy type.
	/// </summary>

	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class Proxy : System.ICloneable, IDisposable, IDescriptiveObject
	{
		/// <summary>
		/// The core proxy that holds all settings. Every property reads and writes straight through
		/// to it.
		/// </summary>
		private telronex40ea obj = null;		

		/// <summary>
		/// The property defaults come from the core object. The DefaultValue attributes below only
		/// tell the designer what counts as unchanged.
		/// </summary>
		public Proxy() { obj = new telronex40ea(); }
		public Proxy(string server, int port) { obj = new telronex40ea(server, port); }
		/// <summary>
		/// Builds the proxy with its credentials in a single step. Unlike the setters, these
		/// constructors do not translate telronex40eh.
		/// </summary>
		public Proxy(string server, int port, string user, string password) { obj = new telronex40ea(server, port, user, password); }

		/// <summary>
		/// Wraps an existing core object without copying it, so lists and Clone can share or hand
		/// over core instances.
		/// </summary>
		internal Proxy(telronex40ea obj) { this.obj = obj; }
		/// <summary>
		/// Exposes the shared core object so list types can store it unwrapped.
		/// </summary>
		internal telronex40ea Unwrap() { return obj; }

		/// <summary>
		/// Specifies the authentication scheme to use when communicating with the proxy.
		/// </summary>
		[DefaultValue(ProxyAuthSchemes.authBasic)]
		public ProxyAuthSchemes AuthScheme
		{
			// The enum is cast from the core integer. An integer with no matching member still
			// comes back as an unnamed enum value.
			get { return (ProxyAuthSchemes) obj.GetAuthScheme(); }
			// Errors from the core are rethrown as InShipException so callers see only the
			// library's exception type. The same pattern is used in every setter below.
			set { try { obj.SetAuthScheme((int) value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// Whether or not to attempt to discover the local proxy settings via the system proxy information.
		/// </summary>
		[DefaultValue(false)]
		public bool AutoDetect
		{
			get { return obj.GetAutoDetect(); }
			set { try { obj.SetAutoDetect(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The password to provide to the proxy.
		/// </summary>
		[DefaultValue("")]
		public string Password
		{
			get { return obj.GetPassword(); }
			set { try { obj.SetPassword(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The TCP port for the proxy Server.
		/// </summary>
		[DefaultValue(80)]
		public int Port
		{
			get { return obj.GetPort(); }
			// Range checks, if any, happen in the core object. Callers see a rejected value as
			// InShipException.
			set { try { obj.SetPort(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The name of the proxy host.
		/// </summary>
		[DefaultValue("")]
		public string Server
		{
			get { return obj.GetServer(); }
			set { try { obj.SetServer(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// Whether or not to use SSL/TLS when communicating with the proxy.
		/// </summary>
		[DefaultValue(ProxySSLTypes.psAutomatic)]
		public ProxySSLTypes SSL
		{
			get { return (ProxySSLTypes) obj.GetSSL(); }
			// Passes the enum to the core as its underlying integer. The enum and the core codes
			// must stay in the same order.
			set { try { obj.SetSSL((int) value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The username value to provide to the proxy.
		/// </summary>
		[DefaultValue("")]
		public string User
		{
			get { return obj.GetUser(); }
			set { try { obj.SetUser(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// Releases resources held by a Proxy component.
		/// </summary>
		public void Dispose()
		{
			// The core object is released only if it implements IDisposable. In either case the
			// reference is dropped afterwards.
			if ((obj != null) && (obj is IDisposable))
			{
				((IDisposable) obj).Dispose();
			}
			// After Dispose, any property access or Clone dereferences null and throws
			// NullReferenceException.
			obj = null;
		}

		/// <summary>
		/// Create a copy of the Proxy.
		/// </summary>
		public object Clone()
		{
			// Clones the core object so the copy has independent settings instead of sharing state
			// with this proxy.
			return new Proxy((telronex40ea)obj.Clone());
		}

		/// <summary>
		/// [DESIGN-ONLY] Returns an array of non-default properties.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public string[] GetDescriptiveProps()
		{
			// Designer support is delegated to the core object when it provides it.
			if (obj is IDescriptiveObject)
			{
				return ((IDescriptiveObject) obj).GetDescriptiveProps();
			} 
			// Reports no changed properties when the core object offers no designer information.
			return new string[0];
		}

		/// <summary>
		/// [DESIGN-ONLY] Returns true if any properties have been set.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool GetShouldSerialize()
		{
			if (obj is IDescriptiveObject)
			{
				return ((IDescriptiveObject) obj).GetShouldSerialize();
			} 
			// Without designer information from the core object, the designer treats this proxy as
			// unchanged and writes no code for it.
			return false;
		}
	}

	/// <summary>
	/// Public list view over core proxy objects, following the same wrap, unwrap and read-only
	/// rules as MatchDetailList.
	/// </summary>
	public sealed class ProxyList : System.ICloneable, System.Collections.Generic.IList<Proxy>, System.Collections.IList
	{
		private System.Collections.IList m_List = null;
		private bool readOnly = false;
		/// <summary>
		/// Shares the given list without copying it.
		/// </summary>
		internal ProxyList(System.Collections.IList list, bool readOnly)
		{
			m_List = list;
			this.readOnly = readOnly;
		}
		public void Add(Proxy value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Add(UnwrapHelper(value)); }
		public bool Contains(Proxy value) { return m_List.Contains(UnwrapHelper(value)); }
		public int IndexOf(Proxy value) { return m_List.IndexOf(UnwrapHelper(value)); }
		public void Insert(int index, Proxy value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Insert(index, UnwrapHelper(value)); }
		/// <summary>
		/// The result is captured before removal, because the inner list's Remove returns nothing.
		/// Wrappers are matched through their core objects.
		/// </summary>
		public bool Remove(Proxy value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); bool retVal = m_List.Contains(UnwrapHelper(value)); m_List.Remove(UnwrapHelper(value)); return retVal; }
		/// <summary>
		/// Copies only until the array is full, without throwing. For example, 3 proxies into a
		/// 2-slot array at index 1 copies only the first proxy.
		/// </summary>
		public void CopyTo(Proxy[] array, int index) { System.Collections.IEnumerator e = GetEnumerator(); while (e.MoveNext() && index < array.Length) array.SetValue(WrapHelper(e.Current), index++); }
		
		/// <summary>
		/// Each enumeration builds new Proxy wrappers over the stored core objects.
		/// </summary>
		public System.Collections.Generic.IEnumerator<Proxy> GetEnumerator() { return new ProxyEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap)); }
		public int Add(object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); return m_List.Add(UnwrapHelper(value)); }
		public bool Contains(object value) { return m_List.Contains(UnwrapHelper(value)); }
		public int IndexOf(object value) { return m_List.IndexOf(UnwrapHelper(value)); }
		public void Insert(int index, object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Insert(index, UnwrapHelper(value)); }
		object System.Collections.IList.this[int index]	{ get { return WrapHelper(m_List[index]); } set { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List[index] = UnwrapHelper(value); } }
		public void Remove(object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Remove(UnwrapHelper(value)); }
		/// <summary>
		/// The untyped copy wraps the elements too, so the array never receives core objects.
		/// </summary>
		public void CopyTo(System.Array array, int index) { System.Collections.IEnumerator e = m_List.GetEnumerator(); while (e.MoveNext() && index < array.Length) array.SetValue(WrapHelper(e.Current), index++); }
		
		/// <summary>
		/// Accepts either form. Any other type throws InvalidCastException.
		/// </summary>
		private static object Wrap(object o) { if (o is Proxy) return o; else return new Proxy((telronex40ea)o); }
		/// <summary>
		/// A null value never reaches this method, because UnwrapHelper handles null first.
		/// </summary>
		private static object Unwrap(object o) { if (o is telronex40ea) return o; else return ((Proxy)o).Unwrap(); }
		private object WrapHelper(object o) { return o == null ? null : Wrap(o); }
		private object UnwrapHelper(object o) { return o == null ? null : Unwrap(o); }


	/// <summary>
	/// Gets the number of elements actually contained in the specified ProxyList.
	/// </summary>
		public int Count { get { return m_List.Count; } }


	/// <summary>
	/// Gets a value indicating whether access to the ProxyList is synchronized (thread-safe).
	/// </summary>
		public bool IsSynchronized { get { return m_List.IsSynchronized; } }


		/// <summary>
		/// Shares the inner list's lock object.
		/// </summary>
		public object SyncRoot { get { return m_List.SyncRoot; } }

		/// <summary>
		/// [DESIGN-ONLY] Adds the contents of the given ProxyList to this instance.
		/// </summary>
		public void AddRange(ProxyList coll) { foreach (Proxy o in coll) Add((Proxy)o.Clone()); }



		/// <summary>
		/// Removes all elements from the ProxyList.
		/// </summary>

		public void Clear() { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Clear(); }


	/// <summary>
	/// Gets a value indicating whether the ProxyList has a fixed size.
	/// </summary>
		public bool IsFixedSize { get { return m_List.IsFixedSize; } }


	/// <summary>
	/// Gets a value indicating whether the ProxyList is read-only.
	/// </summary>
		public bool IsReadOnly { get { return readOnly; } }



		/// <summary>
		/// Removes the element at the specified index of the ProxyList.
		/// </summary>
		/// <param name="index">The zero-based index of the element to remove.</param>

		public void RemoveAt(int index) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.RemoveAt(index); }




	/// <summary>
	/// Gets or sets the element at the specified index.
	/// </summary>
	/// <param name="index">The zero-based index of the element to get or set.</param>
		public Proxy this[int index]
		{ get { return (Proxy)WrapHelper(m_List[index]); } set { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List[index] = UnwrapHelper(value); } }



		/// <summary>
		/// Untyped enumeration also yields wrapped Proxy objects.
		/// </summary>
		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap)); }

		/// <summary>
		/// [DESIGN-ONLY] Creates a copy of the ProxyList holding copies of its elements.
		/// </summary>
		public object Clone() { telronex40j retVal = new telronex40j(); for (int i = 0; i < Count; i++) { retVal.Add(UnwrapHelper(this[i].Clone())); } return new ProxyList(retVal, readOnly); }
	}

	/// <summary>
	/// Strongly typed enumerator for ProxyList.
	/// </summary>
	public class ProxyEnumerator : System.Collections.Generic.IEnumerator<Proxy>
	{
		/// <summary>
		/// Converts each stored element to its public wrapper. The owning list supplies this
		/// delegate.
		/// </summary>
		private ObjectTransform Wrap;
		private System.Collections.IEnumerator m_Enumerator = null;
		/// <summary>
		/// Enumerates the live inner list. No copy is taken.
		/// </summary>
		internal ProxyEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) { m_Enumerator = enumerator; this.Wrap = wrap; }
		protected object WrapHelper(object o) { return o == null ? null : Wrap(o); }

		/// <summary>
		/// Gets the current element in the ProxyList.
		/// </summary>
		public Proxy Current { get { return (Proxy)WrapHelper(m_Enumerator.Current); } }
		/// <summary>
		/// Gives the same wrapped value as the typed Current.
		/// </summary>
		object System.Collections.IEnumerator.Current { get { return WrapHelper(m_Enumerator.Current); } }
		/// <summary>
		/// Advances the enumerator to the next element in the ProxyList.
		/// </summary>
		public bool MoveNext() { return m_Enumerator.MoveNext(); }
		/// <summary>
		/// Sets the enumerator to its initial position, which is before the first element in the ProxyList.
		/// </summary>

		public void Reset() { m_Enumerator.Reset(); }
		/// <summary>
		/// Only clears the reference. The inner enumerator is not disposed.
		/// </summary>
		public void Dispose() { m_Enumerator = null; }
	}
}
