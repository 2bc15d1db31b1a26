using System;
using System.Collections;
using System.ComponentModel;

namespace nsoftware.InShip
{
	#region NotifyDetail Class
		/// <summary>
	/// A class representing typical notification details to a single recipient.
	/// </summary>
	[TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))] 
	public class NotifyDetail : ICloneable, IDisposable, nsoftware.core.IDescriptiveObject
	{
		#region NotifyDetail Internals

		/// <summary>
		/// Every property reads and writes through this core object, so the wrapper holds no state
		/// of its own. Wrappers built from the same core object see each other's changes.
		/// </summary>
		private nsoftware.core.telronex40dk obj = null;

		public NotifyDetail() 
		{
			obj = new nsoftware.core.telronex40dk();
		}
		public NotifyDetail(int notificationFlags, string email, string message)
		{
			obj = new nsoftware.core.telronex40dk(notificationFlags, email, message);
		}


		public NotifyDetail(int notificationFlags, string email)
		{
			obj = new nsoftware.core.telronex40dk(notificationFlags, email);
		}


		public NotifyDetail(int notificationFlags, int recipientType, string email)
		{
			obj = new nsoftware.core.telronex40dk(notificationFlags, recipientType, email);
		}


		public NotifyDetail(string name, string fax)
		{
			obj = new nsoftware.core.telronex40dk(name, fax);
		}


		/// <summary>
		/// Shares the given core object and does not copy it. Lists use this so that an element
		/// read from a list edits the stored entry in place.
		/// </summary>
		internal NotifyDetail(nsoftware.core.telronex40dk obj)
		{
			this.obj = obj;
		}

		/// <summary>
		/// Hands back the shared core object. Lists store this unwrapped form, not the wrapper.
		/// </summary>
		internal nsoftware.core.telronex40dk Unwrap()
		{
			return obj;
		}

		#endregion

		#region NotifyDetail Properties

				/// <summary>
				///   Arriving AES aggregate values. Only applicable to FedEx.
				/// </summary>
		[DefaultValue("")]
		public string Aggregate
		{
			get { return (string)obj.h(); }
			set
			{
				// The core exception is wrapped in the component's own InShipException, so callers
				// catch only one exception type. The same pattern is repeated in every setter.
				try
				{
					obj.d(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Recipient email. Required for email notifications.
				/// </summary>
		[DefaultValue("")]
		public string Email
		{
			get { return (string)obj.k(); }
			set
			{
				try
				{
					obj.g(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Recipient fax number. Required for fax notifications.
				/// </summary>
		[DefaultValue("")]
		public string Fax
		{
			get { return (string)obj.i(); }
			set
			{
				try
				{
					obj.e(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   The notification message.
				/// </summary>
				/// <remarks>
				///   The notification message. Some carriers do not support messages for every notification type. If the message is left empty and the notification flags are still set, the carrier will automatically select a default message to send in the notification.
				/// </remarks>
		[DefaultValue("")]
		public string Message
		{
			get { return (string)obj.a(); }
			set
			{
				try
				{
					obj.a(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Recipient name.
				/// </summary>
		[DefaultValue("")]
		public string Name
		{
			get { return (string)obj.j(); }
			set
			{
				try
				{
					obj.f(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Notification flags. Use this parameter to select the notifications.
				/// </summary>
				/// <remarks>
				///   Use this parameter to select the notifications to send. This value consists of a set of flags OR'd together.
				/// </remarks>
		[DefaultValue(0)]
		public int NotificationFlags
		{
			// The flags are kept as a plain int, so any OR'd combination passes through unchanged.
			// The core setter is the only place a value can be rejected.
			get { return (int)obj.f(); }
			set
			{
				try
				{
					obj.c(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   The type of recipient.
				/// </summary>
				/// <remarks>
				///   The type of recipient.
				/// <para>Defaults to rtUnspecified.</para>
				/// </remarks>
		[DefaultValue(TRecipientTypes.rtUnspecified)]
		public TRecipientTypes RecipientType
		{
			// The core stores the recipient type as an int. An int outside the enum's defined
			// members still casts back without error.
			get { return (TRecipientTypes)obj.b(); }
			set
			{
				try
				{
					// The cast sends the enum's underlying number to the core. Reordering or
					// renumbering TRecipientTypes would change what is stored.
					obj.b((int)value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

		#endregion

		#region NotifyDetail Methods

		/// <summary>
		/// Disposes the core object only if it implements IDisposable. The reference is dropped
		/// either way, so a second call does nothing.
		/// </summary>
		public void Dispose() 
		{
		if (obj != null && obj is IDisposable)
			((IDisposable) obj).Dispose();
			obj = null;
		}
        public object Clone()
        {
            // Clones the core object, so the copy and the original no longer share state.
            return new NotifyDetail((core.telronex40dk)obj.Clone());
        }
		
		#endregion

		#region IDescriptiveObject Members
        /// <summary>
        /// Forwards to the core object when it supports descriptions. Otherwise it returns an empty
        /// array, not null.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
		public string[] GetDescriptiveProps()
		{
			if (obj is core.IDescriptiveObject)
			{
                return ((core.IDescriptiveObject)obj).GetDescriptiveProps();
			}
			return new string[0];
		}
        
        [EditorBrowsable(EditorBrowsableState.Never)]
		public bool GetShouldSerialize()
		{
			// Reports false when the core object cannot answer, so nothing is marked for
			// serialization.
			if (obj is core.IDescriptiveObject) 
            {
                return ((core.IDescriptiveObject)obj).GetShouldSerialize();
			}
			return false;
		}
		#endregion
	}

	#endregion

	#region NotifyDetailList Class
	/// <summary>
	/// A typed view over a list of core objects. Elements are wrapped on every read and unwrapped
	/// on every write, so the underlying list never holds a NotifyDetail wrapper added through this
	/// class.
	/// </summary>
	public sealed class NotifyDetailList : ICloneable, System.Collections.Generic.IList<NotifyDetail>, IList
	{
		#region Member Variables
		private IList m_List = null;
		private bool readOnly = false;
		#endregion

		#region Constructors

		/// <summary>
		/// The list is used as given, not copied, so changes through this view reach every other
		/// holder of the same list. The readOnly flag is fixed for the life of the view.
		/// </summary>
		internal NotifyDetailList(IList list, bool readOnly)
		{
			m_List = list;
			this.readOnly = readOnly;
		}

		#endregion

		#region Collection Interface Methods
			
		/// <summary>
		/// Every mutating member checks readOnly first and throws NotSupportedException, so a
		/// read-only view changes nothing.
		/// </summary>
		public void Add(NotifyDetail value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Add(UnwrapHelper(value));
		}
		
		/// <summary>
		/// Matches by the unwrapped core object. Two different wrappers around the same core object
		/// are therefore treated as the same element.
		/// </summary>
		public bool Contains(NotifyDetail value)
		{
			return m_List.Contains(UnwrapHelper(value));
		}

		public int IndexOf(NotifyDetail value)
		{
			return m_List.IndexOf(UnwrapHelper(value));
		}
		
		public void Insert (int index, NotifyDetail value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}
		
		/// <summary>
		/// IList.Remove returns nothing, so Contains is checked first to produce the bool result. A
		/// null argument passes through as null.
		/// </summary>
		public bool Remove(NotifyDetail value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			bool r = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return r;
		}

		/// <summary>
		/// Copying stops silently once the array is full. Surplus elements are dropped and no
		/// exception is thrown for a short array.
		/// </summary>
		public void CopyTo(NotifyDetail [] array, int index)
		{
			System.Collections.IEnumerator enm = this.GetEnumerator();
			while (enm.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(enm.Current), index++);
		}

		/// <summary>
		/// Each Current builds a fresh wrapper, but it shares the stored core object, so edits made
		/// through it change the list.
		/// </summary>
		public System.Collections.Generic.IEnumerator<NotifyDetail> GetEnumerator()
		{
			return  new NotifyDetailEnumerator(m_List.GetEnumerator(), new nsoftware.core.ObjectTransform(Wrap));
		}

		#endregion
		
		#region IList Interface Methods

		public int Add(object value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			return m_List.Add(UnwrapHelper(value));
		}

		public bool Contains(object value)
		{
			return m_List.Contains(UnwrapHelper(value));
		}

		public int IndexOf(object value)
		{
			return m_List.IndexOf(UnwrapHelper(value));
		}

		public void Insert(int index, object value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		/// <summary>
		/// Returns a new wrapper on each read. Two reads of the same index are different objects
		/// that share one core object.
		/// </summary>
		object IList.this[int index]
		{
			get { return WrapHelper(m_List[index]); }
			set 
			{ 
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value); 
			}
		}

		public void Remove(object value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Remove(UnwrapHelper(value));
		}
		
		public void CopyTo(Array array, int index)
		{
			System.Collections.IEnumerator enm = m_List.GetEnumerator();
			while (enm.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(enm.Current), index++);
		}
		#endregion

		#region Wrap and Unwrap Methods
		
		/// <summary>
		/// Also accepts objects that are already wrappers, so a list holding either form can be
		/// read.
		/// </summary>
		private static object Wrap(object o)
		{
			if (o is NotifyDetail) return o;
			return new NotifyDetail((nsoftware.core.telronex40dk)o);
		}

		/// <summary>
		/// Accepts a core object as it is, so non-generic callers may pass either form. Any other
		/// type fails the cast.
		/// </summary>
		private static object Unwrap(object o)
		{
			if (o is nsoftware.core.telronex40dk) return o;
			return ((NotifyDetail)o).Unwrap();
		}

		/// <summary>
		/// Null elements stay null instead of being wrapped. The same applies when unwrapping.
		/// </summary>
		private object WrapHelper(object o)
		{
			return o == null ? null : Wrap(o);
		}

		private object UnwrapHelper(object o) 
		{
			return o == null ? null : Unwrap(o);
		}

		#endregion

		#region Other Members
		
		public int Count
		{
			get { return m_List.Count; }
		}

		public bool IsSynchronized
		{
			get { return m_List.IsSynchronized; }
		}

		public object SyncRoot
		{
			get { return m_List.SyncRoot; }
		}

		#endregion

		#region ArrayList Members

		/// <summary>
		/// Each item is cloned before it is added, so the two lists never share core objects. This
		/// goes through Add, so it throws on a read-only target.
		/// </summary>
		public void AddRange(NotifyDetailList coll) 
		{
			foreach (NotifyDetail item in coll)
		    {
				Add((NotifyDetail)item.Clone());
		    }
		}
        
		public void Clear() 
		{ 
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only."); 
			m_List.Clear(); 
		}

		public bool IsFixedSize
		{
			get { return m_List.IsFixedSize; }
		}

		/// <summary>
		/// Reflects only this view's flag, not whether the underlying list is itself read-only.
		/// </summary>
		public bool IsReadOnly
		{
			get { return readOnly; }
		}

		public void RemoveAt(int index)
		{ 
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only."); 
			m_List.RemoveAt(index);
		}

		public NotifyDetail this[int index]
		{
			get { return (NotifyDetail)WrapHelper(m_List[index]); }
			set 
			{ 
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only."); 
				m_List[index] = UnwrapHelper(value); 
			}
		}

		
		#endregion

		#region IEnumerable Members

		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
		{
			return new nsoftware.core.telronex40fa(m_List.GetEnumerator(), new nsoftware.core.ObjectTransform(Wrap));
		}

		#endregion
		#region Clone

		/// <summary>
		/// Gets a copy of this list.
		/// </summary>
		public object Clone()
		{
			// Builds a new list of cloned elements. The copy keeps the same readOnly flag as the
			// original.
			nsoftware.core.j2cs.telronex40j list = new nsoftware.core.j2cs.telronex40j();
			for(int i = 0; i < this.Count; i++)
			{
				list.Add(UnwrapHelper(this[i].Clone()));
			}
			return new NotifyDetailList(list, readOnly);
		}

		#endregion
	}
	#endregion

    #region NotifyDetailEnumerator Class
    /// <summary>
    /// Wraps a non-generic enumerator. Every access to Current converts the raw element through the
    /// supplied Wrap delegate.
    /// </summary>
    public class NotifyDetailEnumerator : System.Collections.Generic.IEnumerator<NotifyDetail>
    {
		private nsoftware.core.ObjectTransform Wrap;

		private IEnumerator m_Enumerator = null;

		internal NotifyDetailEnumerator(IEnumerator enumerator, nsoftware.core.ObjectTransform wrap)
		{
			m_Enumerator = enumerator;
			this.Wrap = wrap;
		}

		protected object WrapHelper(object o)
		{
			return o == null ? null : Wrap(o);
		}

		public NotifyDetail Current
		{
			get { return (NotifyDetail)WrapHelper(m_Enumerator.Current); }
		}
		object IEnumerator.Current
		{
			get { return WrapHelper(m_Enumerator.Current); }
		}

		public bool MoveNext()
		{
			return m_Enumerator.MoveNext();
		}

		public void Reset()
		{
			m_Enumerator.Reset();
		}

		#region IDisposable Members

		/// <summary>
		/// Only drops the reference; the underlying enumerator is not disposed. Any later MoveNext
		/// or Current call will fail.
		/// </summary>
		public void Dispose()
		{
			m_Enumerator = null;
		}

		#endregion
	}
	#endregion
	#region CommercialInvoiceDetail Class
		/// <summary>
	/// A class representing commercial invoice details.
	/// </summary>
	[TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))] 
	public class CommercialInvoiceDetail : ICloneable, IDisposable, nsoftware.core.IDescriptiveObject
	{
		#region CommercialInvoiceDetail Internals

		/// <summary>
		/// All properties pass through this core object. Wrappers created from the same core object
		/// share its state.
		/// </summary>
		private nsoftware.core.telronex40ej obj = null;

		public CommercialInvoiceDetail() 
		{
			obj = new nsoftware.core.telronex40ej();
		}
		public CommercialInvoiceDetail(string comments, string freightCharge, string insurance, int purpose, string number, int terms)
		{
			obj = new nsoftware.core.telronex40ej(comments, freightCharge, insurance, purpose, number, terms);
		}


		/// <summary>
		/// Shares the given core object and does not copy it. List element access relies on this.
		/// </summary>
		internal CommercialInvoiceDetail(nsoftware.core.telronex40ej obj)
		{
			this.obj = obj;
		}

		internal nsoftware.core.telronex40ej Unwrap()
		{
			return obj;
		}

		#endregion

		#region CommercialInvoiceDetail Properties

				/// <summary>
				///   Additional charges and partial free amounts. For FedEx packages only.
				/// </summary>
				/// <remarks>
				///   Additional charges and/or partial free amounts added to the carriage cost, but included in the Freight Charges of the international invoice. This value must comprise of a 6-character sequence. The beginning of the sequence may have as many characters as needed to describe the additional charges, but the last 6-characters are reserved for charges.
				/// </remarks>
		[DefaultValue("")]
		public string Comments
		{
			get { return (string)obj.a(); }
			set
			{
				// Core exceptions are rethrown as the component's InShipException, so callers
				// handle one exception type.
				try
				{
					obj.j(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   The date of the commercial invoice.
				/// </summary>
		[DefaultValue("")]
		public string Date
		{
			get { return (string)obj.g(); }
			set
			{
				try
				{
					obj.a(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   The transportation or freight charge.
				/// </summary>
				/// <remarks>
				///   The charge for transporting the package including packaging and handling. 2 decimal digits precision.
				/// </remarks>
		[DefaultValue("0.00")]
		public string FreightCharge
		{
			// The amount is held as a string, not a number. The default is "0.00", and formatting
			// is left to the core setter.
			get { return (string)obj.f(); }
			set
			{
				try
				{
					obj.f(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   The amount of insurance on the package.
				/// </summary>
		[DefaultValue("0.00")]
		public string Insurance
		{
			get { return (string)obj.c(); }
			set
			{
				try
				{
					obj.c(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Commercial invoice number.
				/// </summary>
		[DefaultValue("")]
		public string Number
		{
			get { return (string)obj.b(); }
			set
			{
				try
				{
					obj.b(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   The reason for shipping.
				/// </summary>
		[DefaultValue(CommercialInvoicePurposes.cipSold)]
		public CommercialInvoicePurposes Purpose
		{
			get { return (CommercialInvoicePurposes)obj.e(); }
			set
			{
				try
				{
					// The enum's underlying number is what the core stores. Renumbering
					// CommercialInvoicePurposes would change stored values.
					obj.e((int)value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   The Incoterms applicable to this shipment.
				/// </summary>
				/// <remarks>
				///   Incoterms public rules; defaults to citFca.
				/// </remarks>
		[DefaultValue(CommercialInvoiceTerms.citFca)]
		public CommercialInvoiceTerms Terms
		{
			get { return (CommercialInvoiceTerms)obj.d(); }
			set
			{
				try
				{
					obj.d((int)value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

		#endregion

		#region CommercialInvoiceDetail Methods

		/// <summary>
		/// Disposes the core object only if it is disposable. The reference is cleared in either
		/// case.
		/// </summary>
		public void Dispose() 
		{
		if (obj != null && obj is IDisposable)
			((IDisposable) obj).Dispose();
			obj = null;
		}
        public object Clone()
        {
            // Clones the core object so the copy is independent of the original.
            return new CommercialInvoiceDetail((core.telronex40ej)obj.Clone());
        }
		
		#endregion

		#region IDescriptiveObject Members
        [EditorBrowsable(EditorBrowsableState.Never)]
		public string[] GetDescriptiveProps()
		{
			// Returns an empty array, never null, when the core object gives no descriptions.
			if (obj is core.IDescriptiveObject)
			{
                return ((core.IDescriptiveObject)obj).GetDescriptiveProps();
			}
			return new string[0];
		}
        
        [EditorBrowsable(EditorBrowsableState.Never)]
		public bool GetShouldSerialize()
		{
			if (obj is core.IDescriptiveObject) 
            {
                return ((core.IDescriptiveObject)obj).GetShouldSerialize();
			}
			return false;
		}
		#endregion
	}

	#endregion

	#region CommercialInvoiceDetailList Class
	/// <summary>
	/// A typed view over a list of core invoice objects. Elements are wrapped on read and unwrapped
	/// on write.
	/// </summary>
	public sealed class CommercialInvoiceDetailList : ICloneable, System.Collections.Generic.IList<CommercialInvoiceDetail>, IList
	{
		#region Member Variables
		private IList m_List = null;
		private bool readOnly = false;
		#endregion

		#region Constructors

		/// <summary>
		/// The given list is used directly, not copied. The readOnly flag is fixed when the view is
		/// created.
		/// </summary>
		internal CommercialInvoiceDetailList(IList list, bool readOnly)
		{
			m_List = list;
			this.readOnly = readOnly;
		}

		#endregion

		#region Collection Interface Methods
			
		public void Add(CommercialInvoiceDetail value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Add(UnwrapHelper(value));
		}
		
		public bool Contains(CommercialInvoiceDetail value)
		{
			return m_List.Contains(UnwrapHelper(value));
		}

		public int IndexOf(CommercialInvoiceDetail value)
		{
			return m_List.IndexOf(UnwrapHelper(value));
		}
		
		public void Insert (int index, CommercialInvoiceDetail value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}
		
		/// <summary>
		/// Contains is checked first because IList.Remove returns void. Its result becomes the
		/// return value.
		/// </summary>
		public bool Remove(CommercialInvoiceDetail value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			bool r = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return r;
		}

		/// <summary>
		/// Elements past the end of the array are skipped without an error.
		/// </summary>
		public void CopyTo(CommercialInvoiceDetail [] array, int index)
		{
			System.Collections.IEnumerator enm = this.GetEnumerator();
			while (enm.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(enm.Current), index++);
		}

		public System.Collections.Generic.IEnumerator<CommercialInvoiceDetail> GetEnumerator()
		{
			return  new CommercialInvoiceDetailEnumerator(m_List.GetEnumerator(), new nsoftware.core.ObjectTransform(Wrap));
		}

		#endregion
		
		#region IList Interface Methods

		public int Add(object value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			return m_List.Add(UnwrapHelper(value));
		}

		public bool Contains(object value)
		{
			return m_List.Contains(UnwrapHelper(value));
		}

		public int IndexOf(object value)
		{
			return m_List.IndexOf(UnwrapHelper(value));
		}

		public void Insert(int index, object value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		object IList.this[int index]
		{
			get { return WrapHelper(m_List[index]); }
			set 
			{ 
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value); 
			}
		}

		public void Remove(object value)
		{
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Remove(UnwrapHelper(value));
		}
		
		public void CopyTo(Array array, int index)
		{
			System.Collections.IEnumerator enm = m_List.GetEnumerator();
			while (enm.MoveNext() && index < array.Length)
				array.SetValue(WrapHelper(enm.Current), index++);
		}
		#endregion

		#region Wrap and Unwrap Methods
		
		/// <summary>
		/// Items that are already wrappers are returned as they are.
		/// </summary>
		private static object Wrap(object o)
		{
			if (o is CommercialInvoiceDetail) return o;
			return new CommercialInvoiceDetail((nsoftware.core.telronex40ej)o);
		}

		private static object Unwrap(object o)
		{
			if (o is nsoftware.core.telronex40ej) return o;
			return ((CommercialInvoiceDetail)o).Unwrap();
		}

		private object WrapHelper(object o)
		{
			return o == null ? null : Wrap(o);
		}

		private object UnwrapHelper(object o) 
		{
			return o == null ? null : Unwrap(o);
		}

		#endregion

		#region Other Members
		
		public int Count
		{
			get { return m_List.Count; }
		}

		public bool IsSynchronized
		{
			get { return m_List.IsSynchronized; }
		}

		public object SyncRoot
		{
			get { return m_List.SyncRoot; }
		}

		#endregion

		#region ArrayList Members

		/// <summary>
		/// Items are cloned, so the source and target lists stay independent. This throws if the
		/// target is read-only.
		/// </summary>
		public void AddRange(CommercialInvoiceDetailList coll) 
		{
			foreach (CommercialInvoiceDetail item in coll)
		    {
				Add((CommercialInvoiceDetail)item.Clone());
		    }
		}
        
		public void Clear() 
		{ 
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only."); 
			m_List.Clear(); 
		}

		public bool IsFixedSize
		{
			get { return m_List.IsFixedSize; }
		}

		public bool IsReadOnly
		{
			get { return readOnly; }
		}

		public void RemoveAt(int index)
		{ 
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only."); 
			m_List.RemoveAt(index);
		}

		public CommercialInvoiceDetail this[int index]
		{
			get { return (CommercialInvoiceDetail)WrapHelper(m_List[index]); }
			set 
			{ 
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only."); 
				m_List[index] = UnwrapHelper(value); 
			}
		}

		
		#endregion

		#region IEnumerable Members

		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator()
		{
			return new nsoftware.core.telronex40fa(m_List.GetEnumerator(), new nsoftware.core.ObjectTransform(Wrap));
		}

		#endregion
		#region Clone

		/// <summary>
		/// Gets a copy of this list.
		/// </summary>
		public object Clone()
		{
			// The copy is a deep copy at the element level and keeps the original's readOnly flag.
			nsoftware.core.j2cs.telronex40j list = new nsoftware.core.j2cs.telronex40j();
			for(int i = 0; i < this.Count; i++)
			{
				list.Add(UnwrapHelper(this[i].Clone()));
			}
			return new CommercialInvoiceDetailList(list, readOnly);
		}

		#endregion
	}
	#endregion

    #region CommercialInvoiceDetailEnumerator Class
    /// <summary>
    /// Enumerator that wraps each raw element as it is read. It is disposed by dropping its
    /// reference only.
    /// </summary>
    public class CommercialInvoiceDetailEnumerator : System.Collections.Generic.IEnumerator<CommercialInvoiceDetail>
    {
		private nsoftware.core.ObjectTransform Wrap;

		private IEnumerator m_Enumerator = null;

		internal CommercialInvoiceDetailEnumerator(IEnumerator enumerator, nsoftware.core.ObjectTransform wrap)
		{
			m_Enumerator = enumerator;
			this.Wrap = wrap;
		}

		protected object WrapHelper(object o)
		{
			return o == null ? null : Wrap(o);
		}

		public CommercialInvoiceDetail Current
		{
			get { return (CommercialInvoiceDetail)WrapHelper(m_Enumerator.Current); }
		}
		object IEnumerator.Current
		{
			get { return WrapHelper(m_Enumerator.Current); }
		}

		public bool MoveNext()
		{
			return m_Enumerator.MoveNext();
		}

		public void Reset()
		{
			m_Enumerator.Reset();
		}

		#region IDisposable Members

		public void Dispose()
		{
			m_Enumerator = null;
		}

		#endregion
	}
	#endregion
	#region CommodityDetail Class
		/// <summary>
	/// A class representing a commodity being shipped.
	/// </summary>
	[TypeConverter(typeof(System.ComponentModel.ExpandableObjectConverter))] 
	public class CommodityDetail : ICloneable, IDisposable, nsoftware.core.IDescriptiveObject
	{
		#region CommodityDetail Internals

		/// <summary>
		/// Backing core object for every property below. It is shared with any wrapper built from
		/// it.
		/// </summary>
		private nsoftware.core.telronex40b7 obj = null;

		public CommodityDetail() 
		{
			obj = new nsoftware.core.telronex40b7();
		}
		/// <summary>
		/// The overloads differ only in which fields are supplied. Fields left out keep the core
		/// defaults, such as Quantity 1, QuantityUnit "EA" and Weight "0.00".
		/// </summary>
		public CommodityDetail(string description, string manufacturer, string harmonizedCode, string scheduleBCode, string weight, int quantity, string quantityUnit, string unitPrice, int numberOfPieces, int exportType)
		{
			obj = new nsoftware.core.telronex40b7(description, manufacturer, harmonizedCode, scheduleBCode, weight, quantity, quantityUnit, unitPrice, numberOfPieces, exportType);
		}


		public CommodityDetail(string description, string manufacturer, string harmonizedCode, string scheduleBCode, string weight, int quantity, string quantityUnit, string unitPrice, int numberOfPieces)
		{
			obj = new nsoftware.core.telronex40b7(description, manufacturer, harmonizedCode, scheduleBCode, weight, quantity, quantityUnit, unitPrice, numberOfPieces);
		}


		public CommodityDetail(string description, string manufacturer, string harmonizedCode, string scheduleBCode, string weight, int quantity, string quantityUnit, string unitPrice)
		{
			obj = new nsoftware.core.telronex40b7(description, manufacturer, harmonizedCode, scheduleBCode, weight, quantity, quantityUnit, unitPrice);
		}


		public CommodityDetail(string description, string manufacturer, string harmonizedCode, string scheduleBCode, int quantity, string quantityUnit, string unitPrice)
		{
			obj = new nsoftware.core.telronex40b7(description, manufacturer, harmonizedCode, scheduleBCode, quantity, quantityUnit, unitPrice);
		}


		public CommodityDetail(string description, string manufacturer, string harmonizedCode, int quantity, string quantityUnit, string unitPrice)
		{
			obj = new nsoftware.core.telronex40b7(description, manufacturer, harmonizedCode, quantity, quantityUnit, unitPrice);
		}


		public CommodityDetail(string description, string manufacturer, string weight)
		{
			obj = new nsoftware.core.telronex40b7(description, manufacturer, weight);
		}


		/// <summary>
		/// Shares the given core object, so edits made through this wrapper reach any list that
		/// holds it.
		/// </summary>
		internal CommodityDetail(nsoftware.core.telronex40b7 obj)
		{
			this.obj = obj;
		}

		internal nsoftware.core.telronex40b7 Unwrap()
		{
			return obj;
		}

		#endregion

		#region CommodityDetail Properties

				/// <summary>
				///   Description.
				/// </summary>
				/// <remarks>
				///   The description of the commodity. For FedEx, this property is limited to 100 characters while other carriers limits it to 35. See the carriers' websites for more information.
				/// </remarks>
		[DefaultValue("")]
		public string Description
		{
			get { return (string)obj.n(); }
			set
			{
				// Core exceptions are rethrown as the component's InShipException, so callers
				// handle one exception type.
				try
				{
					obj.n(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Export Type.
				/// </summary>
				/// <remarks>
				///   The export type of the Commodity.
				/// </remarks>
		[DefaultValue(TExportTypes.etDomestic)]
		public TExportTypes ExportType
		{
			get { return (TExportTypes)obj.c(); }
			set
			{
				try
				{
					// The export type is stored as its underlying int. The enum's numbering must
					// match what the core expects.
					obj.c((int)value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   FreightClass of the Commodity.
				/// </summary>
				/// <remarks>
				///   If FreightPackagingType is cptFreightClassOnly, this property determines how the class of the freight will be classified.
				/// </remarks>
		[DefaultValue("")]
		public string FreightClass
		{
			get { return (string)obj.p(); }
			set
			{
				try
				{
					obj.p(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Whether this is hazardous.
				/// </summary>
		[DefaultValue(false)]
		public bool FreightIsHazardous
		{
			get { return (bool)obj.o(); }
			set
			{
				try
				{
					obj.o(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   NMFC of the commodity.
				/// </summary>
				/// <remarks>
				///   If FreightPackagingType is cptFreightClassOnly, this property determines how the freight is classified.
				/// </remarks>
		[DefaultValue("")]
		public string FreightNMFC
		{
			get { return (string)obj.a(); }
			set
			{
				try
				{
					obj.a(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   NMFC subfix.
				/// </summary>
		[DefaultValue("")]
		public string FreightNMFCSub
		{
			get { return (string)obj.d(); }
			set
			{
				try
				{
					obj.d(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Packaging Type.
				/// </summary>
				/// <remarks>
				///   The expected Freight Class and NMFC of the shipment, depends on what is chosen here.
		/// <para>(Defaults to cptBag). Please see TCommodityPackagingTypes for a  list of accepted values for this property.</para>
				/// </remarks>
		[DefaultValue(TCommodityPackagingTypes.cptBag)]
		public TCommodityPackagingTypes FreightPackagingType
		{
			get { return (TCommodityPackagingTypes)obj.f(); }
			set
			{
				try
				{
					// Stored as an int. The default cptBag comes from the DefaultValue attribute
					// above and the core's own default.
					obj.f((int)value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   The harmonized code.
				/// </summary>
				/// <remarks>
				///   The commodity's goods code, or HTS code, used to classify a product or service. This code depends on the carrier.
				/// </remarks>
		[DefaultValue("")]
		public string HarmonizedCode
		{
			get { return (string)obj.j(); }
			set
			{
				try
				{
					obj.j(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   The Country of Manufacture.
				/// </summary>
				/// <remarks>
				///   The  ISO 3166 (ISO 2)  Country Code in which this commodity was made.
		/// <para>Defaults to US.</para>
				/// </remarks>
		[DefaultValue("US")]
		public string Manufacturer
		{
			get { return (string)obj.b(); }
			set
			{
				try
				{
					obj.b(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Number of Pieces
				/// </summary>
				/// <remarks>
				///   The number of units, pieces, or articles being shipped in this commodity.
		/// <para>(Defaults to 1).</para>
				/// </remarks>
		[DefaultValue(1)]
		public int NumberOfPieces
		{
			get { return (int)obj.e(); }
			set
			{
				try
				{
					obj.e(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Commodity Quantity.
				/// </summary>
				/// <remarks>
				///   The number of pieces (1 - 99).
		/// <para>(Defaults to 1)</para>
				/// </remarks>
		[DefaultValue(1)]
		public int Quantity
		{
			// Held as an int. Any range limit is enforced only inside the core setter.
			get { return (int)obj.q(); }
			set
			{
				try
				{
					obj.q(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Quantity Unit.
				/// </summary>
				/// <remarks>
				///   The unit of quantity being used. The default value is "EA"(EACH).
				/// </remarks>
		[DefaultValue("EA")]
		public string QuantityUnit
		{
			get { return (string)obj.i(); }
			set
			{
				try
				{
					obj.i(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Schedule B.
				/// </summary>
				/// <remarks>
				///   The commodity's goods code, or Schedule B code. Schedule B numbers are required to ship to certain countries and signifies the paperwork that is required for this commodity.
				/// </remarks>
		[DefaultValue("")]
		public string ScheduleBCode
		{
			get { return (string)obj.h(); }
			set
			{
				try
				{
					obj.h(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Unit Value.
				/// </summary>
				/// <remarks>
				///   The unit value of the commodity being shipped. 18 digits with 2 decimal precision.
				/// </remarks>
		[DefaultValue("1.00")]
		public string UnitPrice
		{
			// Money is kept as a string with two decimals, so "1.00" is the default, not the
			// number 1.
			get { return (string)obj.k(); }
			set
			{
				try
				{
					obj.k(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Commodity Total Value.
				/// </summary>
				/// <remarks>
				///   The overall value that will be declared to the carrier for purposes of customs clearance and taxes. 35 Digits displaying 2 decimal digits for a total of 37 character format.(ex: 9999999999999999999999999999999999.99)
				/// </remarks>
		[DefaultValue("")]
		public string Value
		{
			get { return (string)obj.l(); }
			set
			{
				try
				{
					obj.l(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

				/// <summary>
				///   Weight.
				/// </summary>
				/// <remarks>
				///   The weight of this commodity. This weight should be denoted in the carrier's weight unit type. Defaults to 0.00. 7 Digits with 2 decimal precision.
				/// </remarks>
		[DefaultValue("0.00")]
		public string Weight
		{
			get { return (string)obj.g(); }
			set
			{
				try
				{
					obj.f(value);
				}
				catch (nsoftware.core.telronex40eh ex)
				{
					throw new InShipException(ex);
				}
			}
		}

		#endregion

		#region CommodityDetail Methods

		/// <summary>
		/// Disposes the core object when it is disposable. The reference is then cleared, and a
		/// second call does nothing.
		/// </summary>
		public void Dispose() 
		{
		if (obj != null && obj is IDisposable)
			((IDisposable) obj).Dispose();
			obj = null;
		}
        public object Clone()
        {
            // Clones the core object so the copy does not share state with the original.
            return new CommodityDetail((core.telronex40b7)obj.Clone());
        }
		
		#endregion

		#region IDescriptiveObject Members
        [EditorBrowsable(EditorBrowsableState.Never)]
		public string[] GetDescriptiveProps()
		{
			if (obj is core.IDescriptiveObject)
			{
                return ((core.IDescriptiveObject)obj).GetDescriptiveProps();
			}
			return new string[0];
		}
        
        [EditorBrowsable(EditorBrowsableState.Never)]
		public bool GetShouldSerialize()
		{
			// Returns false when the core object cannot report, so nothing is marked for
			// serialization.
			if (obj is core.IDescriptiveObject) 
            {
                return ((core.IDescriptiveObject)obj).GetShouldSerialize();
			}
			return false;
		}
		#endregion
	}

	#endregion

}
