using System;
using System.Windows.Forms;
using System.Collections;
using System.ComponentModel;
using nsoftware.core;
using nsoftware.core.j2cs;


namespace nsoftware.InShip{
	/// <summary>Information about the account to use with FedEx.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class FedExAccount : ICloneable, IDisposable
#if !MONOTOUCH && !ANDROID
, IDescriptiveObject
#endif
	{

		private telronex40i4 obj = null;
		/// <summary>Initializes a new instance of the FedExAccount class.</summary>
		public FedExAccount() {
			obj = new telronex40i4();
		}

		internal FedExAccount(telronex40i4 obj) {
			this.obj = obj;
		}
		/// <summary>Returns the underlying implementation object.</summary>
		internal telronex40i4 Unwrap() {
			return obj;
		}

		/// <summary>FedEx Account Number.</summary>
		[DefaultValue("")]
		public String AccountNumber {
			get {
				return obj.d();
			}
			set {
				try {
					obj.f(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>FedEx-provided Client Specific Product ID.</summary>
		[DefaultValue("")]
		public String CSPProductId {
			get {
				return obj.i();
			}
			set {
				try {
					obj.a(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>FedEx-provided Client Specific Product Version (unique per application).</summary>
		[DefaultValue("")]
		public String CSPProductVersion {
			get {
				return obj.e();
			}
			set {
				try {
					obj.d(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>FedEx-provided CSP Access Key.</summary>
		[DefaultValue("")]
		public String CSPUserKey {
			get {
				return obj.f();
			}
			set {
				try {
					obj.c(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>FedEx-provided Client Password.</summary>
		[DefaultValue("")]
		public String CSPUserPassword {
			get {
				return obj.h();
			}
			set {
				try {
					obj.g(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>For production accounts, this is a value assigned by FedEx. The access key identifies the client or the application.</summary>
		[DefaultValue("")]
		public String DeveloperKey {
			get {
				return obj.g();
			}
			set {
				try {
					obj.b(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>FedEx-assigned value to associate transactions with a client.</summary>
		[DefaultValue("")]
		public String MeterNumber {
			get {
				return obj.b();
			}
			set {
				try {
					obj.i(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>For production accounts, this is a value assigned by FedEx. It is used to authenticate transactions from legitimate FedEx customers.</summary>
		[DefaultValue("")]
		public String Password {
			get {
				return obj.j();
			}
			set {
				try {
					obj.h(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>This is the FedEx server for the user's account. The value should be in the form of 'gatekeeper.server.com'.</summary>
		[DefaultValue("")]
		public String Server {
			get {
				return obj.a();
			}
			set {
				try {
					obj.e(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>Close or release any files, handles, sockets, etc. that the current object is holding.</summary>
		public void Dispose() {
			if (obj != null && obj is IDisposable) {
				((IDisposable)obj).Dispose();
			}
			obj = null;
		}

		/// <summary>Copies an object.</summary>
		public Object Clone() {
			return new FedExAccount((telronex40i4)obj.Clone());
		}

		/// <summary>Returns property values for use by IDE.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public String[] GetDescriptiveProps() {
			if (obj is IDescriptiveObject) {
				return ((IDescriptiveObject)obj).GetDescriptiveProps();
			} else return new String[0];
		}

		/// <summary>Used by IDE.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool GetShouldSerialize() {
			if (obj is IDescriptiveObject) {
				return ((IDescriptiveObject)obj).GetShouldSerialize();
			} else return false;
		}

	}

	/// <summary>List of FedExAccount objects.</summary>
	public sealed class FedExAccountList : ICloneable, System.Collections.Generic.IList<FedExAccount>, IList {
		IList m_List = null;
		bool readOnly = false;

		internal FedExAccountList(IList list, bool readOnly) {
			m_List = list;
			this.readOnly = readOnly;
		}

		/// <summary>Adds an object to the collection.</summary>
		public void Add(FedExAccount value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Add(UnwrapHelper(value));
		}

		/// <summary>Determines whether the collection contains a specific element.</summary>
		public bool Contains(FedExAccount value) {
			return m_List.Contains(UnwrapHelper(value));
		}

		/// <summary>Determines if the collection has a specific element, and if so gives index.</summary>
		public int IndexOf(FedExAccount value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		/// <summary>Inserts an object into the collection at a specified index.</summary>
		public void Insert(int index, FedExAccount value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		/// <summary>Removes the first occurrence of an object from the collection.</summary>
		public bool Remove(FedExAccount value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			bool found = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return found;
		}

		/// <summary>Copies the elements in this collection to an array.</summary>
		public void CopyTo(FedExAccount[] array, int index) {
			IEnumerator enumerator = GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length) 
				array.SetValue(WrapHelper(enumerator.Current), index++);
		}

		/// <summary>Returns an enumerator that iterates through the collection.</summary>
		public System.Collections.Generic.IEnumerator<FedExAccount> GetEnumerator() {
			return new FedExAccountEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
		}

		/// <summary>Adds an object to the collection.</summary>
		public int Add(Object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			return m_List.Add(UnwrapHelper(value));
		}

		/// <summary>Determines whether the collection contains a specific element.</summary>
		public bool Contains(Object value) {
			return m_List.Contains(UnwrapHelper(value));
		}

		/// <summary>Determines if the collection has a specific element, and if so gives index.</summary>
		public int IndexOf(Object value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		/// <summary>Inserts an object into the collection at a specified index.</summary>
		public void Insert(int index, Object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		Object IList.this[int index] {
			get {
				return WrapHelper(m_List[index]);
			}
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}

		/// <summary>Removes the first occurrence of an object from the collection.</summary>
		public void Remove(Object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Remove(UnwrapHelper(value));
		}

		/// <summary>Copies the elements in this collection to an array.</summary>
		public void CopyTo(Array array, int index) {
			IEnumerator enumerator = m_List.GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length) 
				array.SetValue(WrapHelper(enumerator.Current), index++);
		}

		static Object Wrap(Object o) {
			if (o is FedExAccount)
				return o;
			else
				return new FedExAccount((telronex40i4)o);
		}

		static Object Unwrap(Object o) {
			if (o is telronex40i4)
				return o;
			else
				return ((FedExAccount)o).Unwrap();
		}

		Object WrapHelper(Object o) {
			return o == null ? null : Wrap(o);
		}

		Object UnwrapHelper(Object o) {
			return o == null ? null : Unwrap(o);
		}

		/// <summary>Gets the amount of elements in the collection.</summary>
		public int Count {
			get {
				return m_List.Count;
			}
		}

		/// <summary>Indicates whether access to the collection is synchronized (thread-safe).</summary>
		public bool IsSynchronized {
			get {
				return m_List.IsSynchronized;
			}
		}

		/// <summary>Gets an object that can be used to synchronize access to the collection.</summary>
		public Object SyncRoot {
			get {
				return m_List.SyncRoot;
			}
		}

		/// <summary>Adds all objects from a collection to this collection.</summary>
		public void AddRange(FedExAccountList coll) {
			foreach (FedExAccount item in coll) {
				Add((FedExAccount)item.Clone());
			}
		}

		/// <summary>Removes all elements from the collection.</summary>
		public void Clear() {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Clear();
		}

		/// <summary>Gets a value indicating whether the collection has a fixed size.</summary>
		public bool IsFixedSize {
			get {
				return m_List.IsFixedSize;
			}
		}

		/// <summary>Gets a value indicating whether the collection is read-only.</summary>
		public bool IsReadOnly {
			get {
				return readOnly;
			}
		}

		/// <summary>Removes the object at the specified index.</summary>
		public void RemoveAt(int index) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.RemoveAt(index);
		}


		/// <summary>Gets or sets a specific collection element.</summary>
		public FedExAccount this[int index] {
			get {
				return (FedExAccount)WrapHelper(m_List[index]);
			}
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}
		IEnumerator IEnumerable.GetEnumerator() {
			return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
		}

		/// <summary>Clone the collection and all objects inside it.</summary>
		public Object Clone() {
			telronex40j l = new telronex40j();
			for (int i = 0; i < Count; i++) {
				l.Add(UnwrapHelper(this[i].Clone()));
			}
			return new FedExAccountList(l, readOnly);
		}

	}

	/// <summary>Enumerator class for FedExAccount</summary>
	public class FedExAccountEnumerator : System.Collections.Generic.IEnumerator<FedExAccount> {
		ObjectTransform Wrap;
		System.Collections.IEnumerator m_Enumerator = null;

		internal FedExAccountEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) {
			m_Enumerator = enumerator;
			Wrap = wrap;
		}

		protected Object WrapHelper(Object o) {
			return o == null ? null : Wrap(o);
		}


		/// <summary>Gets the current element in the collection.</summary>
		public FedExAccount Current { get { return ((FedExAccount)WrapHelper(m_Enumerator.Current)); } }
		Object IEnumerator.Current { get { return WrapHelper(m_Enumerator.Current); } }

		/// <summary>Advances the enumerator to the next element of the collection.</summary>
		public bool MoveNext() { return m_Enumerator.MoveNext(); }

		/// <summary>Sets the enumerator to its initial position, which is before the first element in the collection.</summary>
		public void Reset() { m_Enumerator.Reset(); }

		/// <summary>Disposes the enumerator object.</summary>
		public void Dispose() { m_Enumerator = null; }
	}

	/// <summary>Contains data about the service location or locations that are available to the user.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class LocationDetail : ICloneable, IDisposable
#if !MONOTOUCH && !ANDROID
, IDescriptiveObject
#endif
	{

		private telronex40g obj = null;
		internal LocationDetail(telronex40g obj) {
			this.obj = obj;
		}
		/// <summary>Returns the underlying implementation object.</summary>
		internal telronex40g Unwrap() {
			return obj;
		}

		/// <summary>City information associated with this location ID.</summary>
		[DefaultValue("")]
		public String City {
			get {
				return obj.n();
			}
		}

		/// <summary>Human-readable description for this location if one is provided.</summary>
		[DefaultValue("")]
		public String Description {
			get {
				return obj.f();
			}
		}

		/// <summary>Distance to this location if the search was geographic in nature.</summary>
		[DefaultValue("")]
		public String Distance {
			get {
				return obj.i();
			}
		}

		/// <summary>The hours of operation for this location on Saturdays in NN:NN format.</summary>
		[DefaultValue("")]
		public String HoursSaturday {
			get {
				return obj.a();
			}
		}

		/// <summary>The hours of operation for this location on weekdays in NN:NN format.</summary>
		[DefaultValue("")]
		public String HoursWeekday {
			get {
				return obj.h();
			}
		}

		/// <summary>A FedEx-provided location identifier.</summary>
		[DefaultValue("")]
		public String Id {
			get {
				return obj.g();
			}
		}

		/// <summary>The time by which a drop-off must occur on Saturday in order to get same-day service.</summary>
		[DefaultValue("")]
		public String LastExpressSaturday {
			get {
				return obj.c();
			}
		}

		/// <summary>The time by which a drop-off must occur on weekdays in order to get same-day service.</summary>
		[DefaultValue("")]
		public String LastExpressWeekday {
			get {
				return obj.b();
			}
		}

		/// <summary>The time by which a drop-off must occur on Saturday in order to get delivery via ground service.</summary>
		[DefaultValue("")]
		public String LastGroundSaturday {
			get {
				return obj.l();
			}
		}

		/// <summary>The time by which a drop-off must occur on weekdays in order to get delivery via ground service.</summary>
		[DefaultValue("")]
		public String LastGroundWeekday {
			get {
				return obj.m();
			}
		}

		/// <summary>First name-type attribute associated with this location.</summary>
		[DefaultValue("")]
		public String Name {
			get {
				return obj.k();
			}
		}

		/// <summary>Describes the capabilities of the location.</summary>
		[DefaultValue(0)]
		public int ServiceFlags {
			get {
				return obj.d();
			}
			set {
				try {
					obj.a(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>State or territory information associated with this location.</summary>
		[DefaultValue("")]
		public String State {
			get {
				return obj.o();
			}
		}

		/// <summary>The street address of the location.</summary>
		[DefaultValue("")]
		public String StreetAddress {
			get {
				return obj.j();
			}
		}

		/// <summary>The zip code for the location.</summary>
		[DefaultValue("")]
		public String ZipCode {
			get {
				return obj.e();
			}
		}

		/// <summary>Close or release any files, handles, sockets, etc. that the current object is holding.</summary>
		public void Dispose() {
			if (obj != null && obj is IDisposable) {
				((IDisposable)obj).Dispose();
			}
			obj = null;
		}

		/// <summary>Copies an object.</summary>
		public Object Clone() {
			return new LocationDetail((telronex40g)obj.Clone());
		}

		/// <summary>Returns property values for use by IDE.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public String[] GetDescriptiveProps() {
			if (obj is IDescriptiveObject) {
				return ((IDescriptiveObject)obj).GetDescriptiveProps();
			} else return new String[0];
		}

		/// <summary>Used by IDE.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool GetShouldSerialize() {
			if (obj is IDescriptiveObject) {
				return ((IDescriptiveObject)obj).GetShouldSerialize();
			} else return false;
		}

	}

	/// <summary>List of LocationDetail objects.</summary>
	public sealed class LocationDetailList : ICloneable, System.Collections.Generic.IList<LocationDetail>, IList {
		IList m_List = null;
		bool readOnly = false;

		internal LocationDetailList(IList list, bool readOnly) {
			m_List = list;
			this.readOnly = readOnly;
		}

		/// <summary>Adds an object to the collection.</summary>
		public void Add(LocationDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Add(UnwrapHelper(value));
		}

		/// <summary>Determines whether the collection contains a specific element.</summary>
		public bool Contains(LocationDetail value) {
			return m_List.Contains(UnwrapHelper(value));
		}

		/// <summary>Determines if the collection has a specific element, and if so gives index.</summary>
		public int IndexOf(LocationDetail value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		/// <summary>Inserts an object into the collection at a specified index.</summary>
		public void Insert(int index, LocationDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		/// <summary>Removes the first occurrence of an object from the collection.</summary>
		public bool Remove(LocationDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			bool found = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return found;
		}

		/// <summary>Copies the elements in this collection to an array.</summary>
		public void CopyTo(LocationDetail[] array, int index) {
			IEnumerator enumerator = GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length) 
				array.SetValue(WrapHelper(enumerator.Current), index++);
		}

		/// <summary>Returns an enumerator that iterates through the collection.</summary>
		public System.Collections.Generic.IEnumerator<LocationDetail> GetEnumerator() {
			return new LocationDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
		}

		/// <summary>Adds an object to the collection.</summary>
		public int Add(Object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			return m_List.Add(UnwrapHelper(value));
		}

		/// <summary>Determines whether the collection contains a specific element.</summary>
		public bool Contains(Object value) {
			return m_List.Contains(UnwrapHelper(value));
		}

		/// <summary>Determines if the collection has a specific element, and if so gives index.</summary>
		public int IndexOf(Object value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		/// <summary>Inserts an object into the collection at a specified index.</summary>
		public void Insert(int index, Object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		Object IList.this[int index] {
			get {
				return WrapHelper(m_List[index]);
			}
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}

		/// <summary>Removes the first occurrence of an object from the collection.</summary>
		public void Remove(Object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Remove(UnwrapHelper(value));
		}

		/// <summary>Copies the elements in this collection to an array.</summary>
		public void CopyTo(Array array, int index) {
			IEnumerator enumerator = m_List.GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length) 
				array.SetValue(WrapHelper(enumerator.Current), index++);
		}

		static Object Wrap(Object o) {
			if (o is LocationDetail)
				return o;
			else
				return new LocationDetail((telronex40g)o);
		}

		static Object Unwrap(Object o) {
			if (o is telronex40g)
				return o;
			else
				return ((LocationDetail)o).Unwrap();
		}

		Object WrapHelper(Object o) {
			return o == null ? null : Wrap(o);
		}

		Object UnwrapHelper(Object o) {
			return o == null ? null : Unwrap(o);
		}

		/// <summary>Gets the amount of elements in the collection.</summary>
		public int Count {
			get {
				return m_List.Count;
			}
		}

		/// <summary>Indicates whether access to the collection is synchronized (thread-safe).</summary>
		public bool IsSynchronized {
			get {
				return m_List.IsSynchronized;
			}
		}

		/// <summary>Gets an object that can be used to synchronize access to the collection.</summary>
		public Object SyncRoot {
			get {
				return m_List.SyncRoot;
			}
		}

		/// <summary>Adds all objects from a collection to this collection.</summary>
		public void AddRange(LocationDetailList coll) {
			foreach (LocationDetail item in coll) {
				Add((LocationDetail)item.Clone());
			}
		}

		/// <summary>Removes all elements from the collection.</summary>
		public void Clear() {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Clear();
		}

		/// <summary>Gets a value indicating whether the collection has a fixed size.</summary>
		public bool IsFixedSize {
			get {
				return m_List.IsFixedSize;
			}
		}

		/// <summary>Gets a value indicating whether the collection is read-only.</summary>
		public bool IsReadOnly {
			get {
				return readOnly;
			}
		}

		/// <summary>Removes the object at the specified index.</summary>
		public void RemoveAt(int index) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.RemoveAt(index);
		}


		/// <summary>Gets or sets a specific collection element.</summary>
		public LocationDetail this[int index] {
			get {
				return (LocationDetail)WrapHelper(m_List[index]);
			}
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}
		IEnumerator IEnumerable.GetEnumerator() {
			return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
		}

		/// <summary>Clone the collection and all objects inside it.</summary>
		public Object Clone() {
			telronex40j l = new telronex40j();
			for (int i = 0; i < Count; i++) {
				l.Add(UnwrapHelper(this[i].Clone()));
			}
			return new LocationDetailList(l, readOnly);
		}

	}

	/// <summary>Enumerator class for LocationDetail</summary>
	public class LocationDetailEnumerator : System.Collections.Generic.IEnumerator<LocationDetail> {
		ObjectTransform Wrap;
		System.Collections.IEnumerator m_Enumerator = null;

		internal LocationDetailEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) {
			m_Enumerator = enumerator;
			Wrap = wrap;
		}

		protected Object WrapHelper(Object o) {
			return o == null ? null : Wrap(o);
		}


		/// <summary>Gets the current element in the collection.</summary>
		public LocationDetail Current { get { return ((LocationDetail)WrapHelper(m_Enumerator.Current)); } }
		Object IEnumerator.Current { get { return WrapHelper(m_Enumerator.Current); } }

		/// <summary>Advances the enumerator to the next element of the collection.</summary>
		public bool MoveNext() { return m_Enumerator.MoveNext(); }

		/// <summary>Sets the enumerator to its initial position, which is before the first element in the collection.</summary>
		public void Reset() { m_Enumerator.Reset(); }

		/// <summary>Disposes the enumerator object.</summary>
		public void Dispose() { m_Enumerator = null; }
	}

	/// <summary>Closing details, which are required to close the pickup request.</summary>
	[TypeConverter(typeof(ExpandableObjectConverter))]
	public class CloseDetail : ICloneable, IDisposable
#if !MONOTOUCH && !ANDROID
, IDescriptiveObject
#endif
	{

		private telronex40bx obj = null;
		/// <summary>Initializes a new instance of the CloseDetail class.</summary>
		public CloseDetail() {
			obj = new telronex40bx();
		}
		/// <summary>Initializes a new instance of the CloseDetail class.</summary>
		public CloseDetail(String date, String time) {
			obj = new telronex40bx(date, time);
		}

		/// <summary>Initializes a new instance of the CloseDetail class.</summary>
		public CloseDetail(String date, String time, String trackingNumber, String reportFile) {
			obj = new telronex40bx(date, time, trackingNumber, reportFile);
		}

		/// <summary>Initializes a new instance of the CloseDetail class.</summary>
		public CloseDetail(String date, String time, int reportType, String reportFile) {
			obj = new telronex40bx(date, time, reportType, reportFile);
		}


		internal CloseDetail(telronex40bx obj) {
			this.obj = obj;
		}
		/// <summary>Returns the underlying implementation object.</summary>
		internal telronex40bx Unwrap() {
			return obj;
		}

		/// <summary>Requested carrier pickup date.</summary>
		[DefaultValue("")]
		public String Date {
			get {
				return obj.a();
			}
			set {
				try {
					obj.a(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>Optional location of an existing report file.</summary>
		[DefaultValue("")]
		public String ReportFile {
			get {
				return obj.d();
			}
			set {
				try {
					obj.d(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>Report type to generate (or read from ReportFile if one exists in a previous transaction).</summary>
		[DefaultValue(TCloseReportTypes.crtUnspecified)]
		public TCloseReportTypes ReportType {
			get {
				return (TCloseReportTypes)obj.f();
			}
			set {
				try {
					obj.a((int)value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>Carrier pickup time.</summary>
		[DefaultValue("19:00:00")]
		public String Time {
			get {
				return obj.b();
			}
			set {
				try {
					obj.c(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>Canonical tracking number of the package for which the confirmation from which to resubmit the pickup request.</summary>
		[DefaultValue("")]
		public String TrackingNumber {
			get {
				return obj.c();
			}
			set {
				try {
					obj.b(value);
				} catch (telronex40eh ex) {
					throw new InShipException(ex);
				}
			}
		}

		/// <summary>Close or release any files, handles, sockets, etc. that the current object is holding.</summary>
		public void Dispose() {
			if (obj != null && obj is IDisposable) {
				((IDisposable)obj).Dispose();
			}
			obj = null;
		}

		/// <summary>Copies an object.</summary>
		public Object Clone() {
			return new CloseDetail((telronex40bx)obj.Clone());
		}

		/// <summary>Returns property values for use by IDE.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public String[] GetDescriptiveProps() {
			if (obj is IDescriptiveObject) {
				return ((IDescriptiveObject)obj).GetDescriptiveProps();
			} else return new String[0];
		}

		/// <summary>Used by IDE.</summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool GetShouldSerialize() {
			if (obj is IDescriptiveObject) {
				return ((IDescriptiveObject)obj).GetShouldSerialize();
			} else return false;
		}

	}

	/// <summary>List of CloseDetail objects.</summary>
	public sealed class CloseDetailList : ICloneable, System.Collections.Generic.IList<CloseDetail>, IList {
		IList m_List = null;
		bool readOnly = false;

		internal CloseDetailList(IList list, bool readOnly) {
			m_List = list;
			this.readOnly = readOnly;
		}

		/// <summary>Adds an object to the collection.</summary>
		public void Add(CloseDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Add(UnwrapHelper(value));
		}

		/// <summary>Determines whether the collection contains a specific element.</summary>
		public bool Contains(CloseDetail value) {
			return m_List.Contains(UnwrapHelper(value));
		}

		/// <summary>Determines if the collection has a specific element, and if so gives index.</summary>
		public int IndexOf(CloseDetail value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		/// <summary>Inserts an object into the collection at a specified index.</summary>
		public void Insert(int index, CloseDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		/// <summary>Removes the first occurrence of an object from the collection.</summary>
		public bool Remove(CloseDetail value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			bool found = m_List.Contains(UnwrapHelper(value));
			m_List.Remove(UnwrapHelper(value));
			return found;
		}

		/// <summary>Copies the elements in this collection to an array.</summary>
		public void CopyTo(CloseDetail[] array, int index) {
			IEnumerator enumerator = GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length) 
				array.SetValue(WrapHelper(enumerator.Current), index++);
		}

		/// <summary>Returns an enumerator that iterates through the collection.</summary>
		public System.Collections.Generic.IEnumerator<CloseDetail> GetEnumerator() {
			return new CloseDetailEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap));
		}

		/// <summary>Adds an object to the collection.</summary>
		public int Add(Object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			return m_List.Add(UnwrapHelper(value));
		}

		/// <summary>Determines whether the collection contains a specific element.</summary>
		public bool Contains(Object value) {
			return m_List.Contains(UnwrapHelper(value));
		}

		/// <summary>Determines if the collection has a specific element, and if so gives index.</summary>
		public int IndexOf(Object value) {
			return m_List.IndexOf(UnwrapHelper(value));
		}

		/// <summary>Inserts an object into the collection at a specified index.</summary>
		public void Insert(int index, Object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Insert(index, UnwrapHelper(value));
		}

		Object IList.this[int index] {
			get {
				return WrapHelper(m_List[index]);
			}
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}

		/// <summary>Removes the first occurrence of an object from the collection.</summary>
		public void Remove(Object value) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Remove(UnwrapHelper(value));
		}

		/// <summary>Copies the elements in this collection to an array.</summary>
		public void CopyTo(Array array, int index) {
			IEnumerator enumerator = m_List.GetEnumerator();
			while(enumerator.MoveNext() && index < array.Length) 
				array.SetValue(WrapHelper(enumerator.Current), index++);
		}

		static Object Wrap(Object o) {
			if (o is CloseDetail)
				return o;
			else
				return new CloseDetail((telronex40bx)o);
		}

		static Object Unwrap(Object o) {
			if (o is telronex40bx)
				return o;
			else
				return ((CloseDetail)o).Unwrap();
		}

		Object WrapHelper(Object o) {
			return o == null ? null : Wrap(o);
		}

		Object UnwrapHelper(Object o) {
			return o == null ? null : Unwrap(o);
		}

		/// <summary>Gets the amount of elements in the collection.</summary>
		public int Count {
			get {
				return m_List.Count;
			}
		}

		/// <summary>Indicates whether access to the collection is synchronized (thread-safe).</summary>
		public bool IsSynchronized {
			get {
				return m_List.IsSynchronized;
			}
		}

		/// <summary>Gets an object that can be used to synchronize access to the collection.</summary>
		public Object SyncRoot {
			get {
				return m_List.SyncRoot;
			}
		}

		/// <summary>Adds all objects from a collection to this collection.</summary>
		public void AddRange(CloseDetailList coll) {
			foreach (CloseDetail item in coll) {
				Add((CloseDetail)item.Clone());
			}
		}

		/// <summary>Removes all elements from the collection.</summary>
		public void Clear() {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.Clear();
		}

		/// <summary>Gets a value indicating whether the collection has a fixed size.</summary>
		public bool IsFixedSize {
			get {
				return m_List.IsFixedSize;
			}
		}

		/// <summary>Gets a value indicating whether the collection is read-only.</summary>
		public bool IsReadOnly {
			get {
				return readOnly;
			}
		}

		/// <summary>Removes the object at the specified index.</summary>
		public void RemoveAt(int index) {
			if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
			m_List.RemoveAt(index);
		}


		/// <summary>Gets or sets a specific collection element.</summary>
		public CloseDetail this[int index] {
			get {
				return (CloseDetail)WrapHelper(m_List[index]);
			}
			set {
				if (readOnly) throw new NotSupportedException("Operation prohibited: list is read-only.");
				m_List[index] = UnwrapHelper(value);
			}
		}
		IEnumerator IEnumerable.GetEnumerator() {
			return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap));
		}

		/// <summary>Clone the collection and all objects inside it.</summary>
		public Object Clone() {
			telronex40j l = new telronex40j();
			for (int i = 0; i < Count; i++) {
				l.Add(UnwrapHelper(this[i].Clone()));
			}
			return new CloseDetailList(l, readOnly);
		}

	}

	/// <summary>Enumerator class for CloseDetail</summary>
	public class CloseDetailEnumerator : System.Collections.Generic.IEnumerator<CloseDetail> {
		ObjectTransform Wrap;
		System.Collections.IEnumerator m_Enumerator = null;

		internal CloseDetailEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) {
			m_Enumerator = enumerator;
			Wrap = wrap;
		}

		protected Object WrapHelper(Object o) {
			return o == null ? null : Wrap(o);
		}


		/// <summary>Gets the current element in the collection.</summary>
		public CloseDetail Current { get { return ((CloseDetail)WrapHelper(m_Enumerator.Current)); } }
		Object IEnumerator.Current { get { return WrapHelper(m_Enumerator.Current); } }

		/// <summary>Advances the enumerator to the next element of the collection.</summary>
		public bool MoveNext() { return m_Enumerator.MoveNext(); }

		/// <summary>Sets the enumerator to its initial position, which is before the first element in the collection.</summary>
		public void Reset() { m_Enumerator.Reset(); }

		/// <summary>Disposes the enumerator object.</summary>
		public void Dispose() { m_Enumerator = null; }
	}

}
