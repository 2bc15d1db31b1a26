using System;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using nsoftware.core;
using nsoftware.core.j2cs;

namespace nsoftware.InShip
{
	/// <summary>
	/// The Certificate type.
	/// </summary>
	
	[TypeConverter("nsoftware.InShip.ObjectInstanceConverter, nsoftware.InShip.Design, Version=4.0.0.0, Culture=neutral, PublicKeyToken=cdc168f89cffe9cf")]
	[DesignerSerializer("nsoftware.InShip.ObjectInstanceSerializer, nsoftware.InShip.Design, Version=4.0.0.0, Culture=neutral, PublicKeyToken=cdc168f89cffe9cf", "System.ComponentModel.Design.Serialization.CodeDomSerializer, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
	public class Certificate : System.ICloneable, IDisposable, IDescriptiveObject
	{
		/// <summary>
		/// The core certificate that holds all state. Every member reads from or writes to it.
		/// </summary>
		private telronex40a5 obj = null;		

		/// <summary>
		/// Creates an empty certificate whose fields are filled in later, for example through
		/// Store, StoreType and Subject.
		/// </summary>
		public Certificate() { obj = new telronex40a5(); }
		/// <summary>
		/// Loads from a file. A load failure inside the core is rethrown as InShipException.
		/// </summary>
		public Certificate(string certificateFile) { try { obj = new telronex40a5(certificateFile); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		/// <summary>
		/// The bytes are cloned before they reach the core, so later edits to the caller's array
		/// cannot change the certificate. A null array is passed on as null.
		/// </summary>
		public Certificate(byte[] certificateData) { try { obj = new telronex40a5(certificateData == null ? null : (byte[])certificateData.Clone()); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		/// <summary>
		/// Selects a certificate by subject from a named store. The store type enum is passed to
		/// the core as its integer code.
		/// </summary>
		public Certificate(CertStoreTypes certStoreType, string store, string storePassword, string subject) { try { obj = new telronex40a5((int) certStoreType, store, storePassword, subject); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		/// <summary>
		/// Selects a certificate by its encoded bytes from a named store. The encoded bytes are
		/// cloned first, as in the other constructors.
		/// </summary>
		public Certificate(CertStoreTypes certStoreType, string store, string storePassword, byte[] encoded) { try { obj = new telronex40a5((int) certStoreType, store, storePassword, encoded == null ? null : (byte[])encoded.Clone()); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		/// <summary>
		/// Reads the store from the given bytes instead of a name. The blob is cloned so the caller
		/// can reuse its buffer.
		/// </summary>
		public Certificate(CertStoreTypes certStoreType, byte[] storeBlob, string storePassword, string subject) { try { obj = new telronex40a5((int) certStoreType, storeBlob == null ? null : (byte[])storeBlob.Clone(), storePassword, subject); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		/// <summary>
		/// Both arrays are cloned independently, and either one may be null.
		/// </summary>
		public Certificate(CertStoreTypes certStoreType, byte[] storeBlob, string storePassword, byte[] encoded) { try { obj = new telronex40a5((int) certStoreType, storeBlob == null ? null : (byte[])storeBlob.Clone(), storePassword, encoded == null ? null : (byte[])encoded.Clone()); } catch(telronex40eh ex) { throw new InShipException(ex); } }

		/// <summary>
		/// Wraps an existing core object without copying it. This is used by CertificateList and
		/// Clone.
		/// </summary>
		internal Certificate(telronex40a5 obj) { this.obj = obj; }
		/// <summary>
		/// Exposes the core object so lists can store it unwrapped.
		/// </summary>
		internal telronex40a5 Unwrap() { return obj; }

		/// <summary>
		/// The date the certificate is valid from.
		/// </summary>
		[DefaultValue("")]
		public string EffectiveDate
		{
			// Read-only. The core derives this value from the loaded certificate.
			get { return obj.GetEffectiveDate(); }
		}

		/// <summary>
		/// DER encoding (encoded format) of the certificate.
		/// </summary>
		public byte[] EncodedB
		{
			// Returns whatever array the core hands back.
			get { return obj.GetEncoded(); }
			// The value is cloned before it is stored, so the caller's array stays independent of
			// the certificate.
			set { try { obj.SetEncoded(value == null ? null : (byte[])value.Clone()); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// String form of the same encoded bytes, converted with the j2csUtils helpers in both
		/// directions.
		/// </summary>
		public string Encoded
		{
			get { return telronex40f.a(obj.GetEncoded()); }
			set { try { obj.SetEncoded(telronex40f.a(value)); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// Sets the encoded bytes from a slice of a larger buffer. Which bytes are taken is up to
		/// the core.
		/// </summary>
		public void SetEncoded(byte[] encoded, int offset, int length)
		{
			try { obj.SetEncoded(encoded, offset, length); } catch(telronex40eh ex) { throw new InShipException(ex); }
		}

		/// <summary>
		/// The date the certificate expires.
		/// </summary>
		[DefaultValue("")]
		public string ExpirationDate
		{
			get { return obj.GetExpirationDate(); }
		}

		/// <summary>
		/// One or more object identifiers for the certificate's extended key usage.
		/// </summary>
		[DefaultValue("")]
		public string ExtendedKeyUsage
		{
			get { return obj.GetExtendedKeyUsage(); }
			set { try { obj.SetExtendedKeyUsage(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The certificate issuer's distinguished name.
		/// </summary>
		[DefaultValue("")]
		public string Issuer
		{
			get { return obj.GetIssuer(); }
		}

		/// <summary>
		/// Private key of the certificate.
		/// </summary>
		[DefaultValue("")]
		public string PrivateKey
		{
			// Read-only here. The core provides the key when one is available.
			get { return obj.GetPrivateKey(); }
		}

		/// <summary>
		/// Whether a private key is available for the certificate.
		/// </summary>
		[DefaultValue(false)]
		public bool PrivateKeyAvailable
		{
			get { return obj.GetPrivateKeyAvailable(); }
		}

		/// <summary>
		/// The name of the certificate private key container.
		/// </summary>
		[DefaultValue("")]
		public string PrivateKeyContainer
		{
			get { return obj.GetPrivateKeyContainer(); }
		}

		/// <summary>
		/// Public key of the certificate.
		/// </summary>
		[DefaultValue("")]
		public string PublicKey
		{
			get { return obj.GetPublicKey(); }
		}

		/// <summary>
		/// Specifies the algorithm to use with the public key.
		/// </summary>
		[DefaultValue("")]
		public string PublicKeyAlgorithm
		{
			get { return obj.GetPublicKeyAlgorithm(); }
			set { try { obj.SetPublicKeyAlgorithm(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The length (size) of the public key in bits.
		/// </summary>
		[DefaultValue(0)]
		public int PublicKeyLength
		{
			// Read-only and derived from the loaded key. The default of 0 applies when no key is
			// present.
			get { return obj.GetPublicKeyLength(); }
		}

		/// <summary>
		/// The serial number of the certificate encoded as a string of hex characters.
		/// </summary>
		[DefaultValue("")]
		public string SerialNumber
		{
			get { return obj.GetSerialNumber(); }
		}

		/// <summary>
		/// The certificate's signature algorithm.
		/// </summary>
		[DefaultValue("")]
		public string SignatureAlgorithm
		{
			get { return obj.GetSignatureAlgorithm(); }
		}

		/// <summary>
		/// The certificate store, as a byte array.
		/// </summary>
		public byte[] StoreB
		{
			// Returns whatever array the core hands back.
			get { return obj.GetStore(); }
			// Clones the store bytes before storing them, in the same way as EncodedB.
			set { try { obj.SetStore(value == null ? null : (byte[])value.Clone()); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The certificate store, as a string.
		/// </summary>
		public string Store
		{
			// String view of the same store data as StoreB, converted with the j2csUtils helpers.
			get { return telronex40f.a(obj.GetStore()); }
			set { try { obj.SetStore(telronex40f.a(value)); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// Sets the store from a slice of a larger buffer.
		/// </summary>
		public void SetStore(byte[] store, int offset, int length)
		{
			try { obj.SetStore(store, offset, length); } catch(telronex40eh ex) { throw new InShipException(ex); }
		}

		/// <summary>
		/// The password for the certificate store.
		/// </summary>
		[DefaultValue("")]
		public string StorePassword
		{
			get { return obj.GetStorePassword(); }
			set { try { obj.SetStorePassword(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// Type of certificate store.
		/// </summary>
		[DefaultValue(CertStoreTypes.cstUser)]
		public CertStoreTypes StoreType
		{
			// The core integer is cast back to the enum. Unknown codes come back as unnamed
			// values.
			get { return (CertStoreTypes) obj.GetStoreType(); }
			// The enum values must match the store type codes used by the core.
			set { try { obj.SetStoreType((int) value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The distinguished name of the certificate subject.
		/// </summary>
		[DefaultValue("")]
		public string Subject
		{
			get { return obj.GetSubject(); }
			set { try { obj.SetSubject(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The subject alternative names of the certificate.
		/// </summary>
		[DefaultValue("")]
		public string SubjectAltNames
		{
			get { return obj.GetSubjectAltNames(); }
		}

		/// <summary>
		/// The MD5 hash thumbprint of the certificate encoded as a string of hex characters.
		/// </summary>
		[DefaultValue("")]
		public string ThumbprintMD5
		{
			get { return obj.GetThumbprintMD5(); }
		}

		/// <summary>
		/// The SHA-1 hash thumbprint of the certificate encoded as a string of hex characters.
		/// </summary>
		[DefaultValue("")]
		public string ThumbprintSHA1
		{
			get { return obj.GetThumbprintSHA1(); }
		}

		/// <summary>
		/// The intended uses for the certificate.
		/// </summary>
		[DefaultValue("")]
		public string Usage
		{
			get { return obj.GetUsage(); }
			set { try { obj.SetUsage(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The intended uses of the certificate encoded as a flag field.
		/// </summary>
		[DefaultValue(0)]
		public int UsageFlags
		{
			get { return obj.GetUsageFlags(); }
			// Stored as a raw integer. The meaning of each bit is defined by the core.
			set { try { obj.SetUsageFlags(value); } catch(telronex40eh ex) { throw new InShipException(ex); } }
		}

		/// <summary>
		/// The X.509 standard version of the certificate.
		/// </summary>
		[DefaultValue("")]
		public string Version
		{
			get { return obj.GetVersion(); }
		}

		/// <summary>
		/// Releases resources held by a Certificate component.
		/// </summary>
		public void Dispose()
		{
			// The core object is disposed only if it implements IDisposable. The reference is
			// always cleared.
			if ((obj != null) && (obj is IDisposable))
			{
				((IDisposable) obj).Dispose();
			}
			// After Dispose, property access or Clone throws NullReferenceException.
			obj = null;
		}

		/// <summary>
		/// Create a copy of the Certificate.
		/// </summary>
		public object Clone()
		{
			// Clones the core object so the copy does not share state with the original.
			return new Certificate((telronex40a5)obj.Clone());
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
			// Without designer information from the core object, the designer writes no code for
			// this certificate.
			return false;
		}
	}

	/// <summary>
	/// Public list view over core certificate objects, following the same wrap, unwrap and
	/// read-only rules as the other lists.
	/// </summary>
	public sealed class CertificateList : System.ICloneable, System.Collections.Generic.IList<Certificate>, System.Collections.IList
	{
		private System.Collections.IList m_List = null;
		private bool readOnly = false;
		/// <summary>
		/// Shares the given list rather than copying it.
		/// </summary>
		internal CertificateList(System.Collections.IList list, bool readOnly)
		{
			m_List = list;
			this.readOnly = readOnly;
		}
		public void Add(Certificate value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Add(UnwrapHelper(value)); }
		public bool Contains(Certificate value) { return m_List.Contains(UnwrapHelper(value)); }
		public int IndexOf(Certificate value) { return m_List.IndexOf(UnwrapHelper(value)); }
		public void Insert(int index, Certificate value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Insert(index, UnwrapHelper(value)); }
		/// <summary>
		/// Whether the value was present is checked before removal, because the inner Remove
		/// returns nothing.
		/// </summary>
		public bool Remove(Certificate value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); bool retVal = m_List.Contains(UnwrapHelper(value)); m_List.Remove(UnwrapHelper(value)); return retVal; }
		/// <summary>
		/// Copies only until the array is full, without throwing.
		/// </summary>
		public void CopyTo(Certificate[] array, int index) { System.Collections.IEnumerator e = GetEnumerator(); while (e.MoveNext() && index < array.Length) array.SetValue(WrapHelper(e.Current), index++); }
		
		/// <summary>
		/// Each enumeration builds new Certificate wrappers, so reference equality between wrappers
		/// from different reads does not hold.
		/// </summary>
		public System.Collections.Generic.IEnumerator<Certificate> GetEnumerator() { return new CertificateEnumerator(m_List.GetEnumerator(), new ObjectTransform(Wrap)); }
		public int Add(object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); return m_List.Add(UnwrapHelper(value)); }
		public bool Contains(object value) { return m_List.Contains(UnwrapHelper(value)); }
		public int IndexOf(object value) { return m_List.IndexOf(UnwrapHelper(value)); }
		public void Insert(int index, object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Insert(index, UnwrapHelper(value)); }
		object System.Collections.IList.this[int index]	{ get { return WrapHelper(m_List[index]); } set { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List[index] = UnwrapHelper(value); } }
		public void Remove(object value) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Remove(UnwrapHelper(value)); }
		/// <summary>
		/// The untyped copy wraps the elements too, and it also stops when the array is full.
		/// </summary>
		public void CopyTo(System.Array array, int index) { System.Collections.IEnumerator e = m_List.GetEnumerator(); while (e.MoveNext() && index < array.Length) array.SetValue(WrapHelper(e.Current), index++); }
		
		/// <summary>
		/// Accepts either form. Any other type throws InvalidCastException.
		/// </summary>
		private static object Wrap(object o) { if (o is Certificate) return o; else return new Certificate((telronex40a5)o); }
		/// <summary>
		/// Null values are handled by UnwrapHelper before this method is called.
		/// </summary>
		private static object Unwrap(object o) { if (o is telronex40a5) return o; else return ((Certificate)o).Unwrap(); }
		private object WrapHelper(object o) { return o == null ? null : Wrap(o); }
		private object UnwrapHelper(object o) { return o == null ? null : Unwrap(o); }


	/// <summary>
	/// Gets the number of elements actually contained in the specified CertificateList.
	/// </summary>
		public int Count { get { return m_List.Count; } }


	/// <summary>
	/// Gets a value indicating whether access to the CertificateList is synchronized (thread-safe).
	/// </summary>
		public bool IsSynchronized { get { return m_List.IsSynchronized; } }


		/// <summary>
		/// Shares the inner list's lock object.
		/// </summary>
		public object SyncRoot { get { return m_List.SyncRoot; } }

		/// <summary>
		/// [DESIGN-ONLY] Adds the contents of the given CertificateList to this instance.
		/// </summary>
		public void AddRange(CertificateList coll) { foreach (Certificate o in coll) Add((Certificate)o.Clone()); }



		/// <summary>
		/// Removes all elements from the CertificateList.
		/// </summary>

		public void Clear() { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.Clear(); }


	/// <summary>
	/// Gets a value indicating whether the CertificateList has a fixed size.
	/// </summary>
		public bool IsFixedSize { get { return m_List.IsFixedSize; } }


	/// <summary>
	/// Gets a value indicating whether the CertificateList is read-only.
	/// </summary>
		public bool IsReadOnly { get { return readOnly; } }



		/// <summary>
		/// Removes the element at the specified index of the CertificateList.
		/// </summary>
		/// <param name="index">The zero-based index of the element to remove.</param>

		public void RemoveAt(int index) { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List.RemoveAt(index); }




	/// <summary>
	/// Gets or sets the element at the specified index.
	/// </summary>
	/// <param name="index">The zero-based index of the element to get or set.</param>
		public Certificate this[int index]
		{ get { return (Certificate)WrapHelper(m_List[index]); } set { if (readOnly) throw new System.NotSupportedException("Operation prohibited: list is read-only."); m_List[index] = UnwrapHelper(value); } }



		/// <summary>
		/// Untyped enumeration also yields wrapped Certificate objects.
		/// </summary>
		System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return new telronex40fa(m_List.GetEnumerator(), new ObjectTransform(Wrap)); }

		/// <summary>
		/// [DESIGN-ONLY] Creates a copy of the CertificateList holding copies of its elements.
		/// </summary>
		public object Clone() { telronex40j retVal = new telronex40j(); for (int i = 0; i < Count; i++) { retVal.Add(UnwrapHelper(this[i].Clone())); } return new CertificateList(retVal, readOnly); }
	}

	/// <summary>
	/// Strongly typed enumerator for CertificateList.
	/// </summary>
	public class CertificateEnumerator : System.Collections.Generic.IEnumerator<Certificate>
	{
		/// <summary>
		/// Converts each stored element to its public wrapper. The owning list supplies this
		/// delegate.
		/// </summary>
		private ObjectTransform Wrap;
		private System.Collections.IEnumerator m_Enumerator = null;
		/// <summary>
		/// Enumerates the live inner list. No snapshot is taken.
		/// </summary>
		internal CertificateEnumerator(System.Collections.IEnumerator enumerator, ObjectTransform wrap) { m_Enumerator = enumerator; this.Wrap = wrap; }
		protected object WrapHelper(object o) { return o == null ? null : Wrap(o); }

		/// <summary>
		/// Gets the current element in the CertificateList.
		/// </summary>
		public Certificate Current { get { return (Certificate)WrapHelper(m_Enumerator.Current); } }
		/// <summary>
		/// Gives the same wrapped value as the typed Current.
		/// </summary>
		object System.Collections.IEnumerator.Current { get { return WrapHelper(m_Enumerator.Current); } }
		/// <summary>
		/// Advances the enumerator to the next element in the CertificateList.
		/// </summary>
		public bool MoveNext() { return m_Enumerator.MoveNext(); }
		/// <summary>
		/// Sets the enumerator to its initial position, which is before the first element in the CertificateList.
		/// </summary>

		public void Reset() { m_Enumerator.Reset(); }
		/// <summary>
		/// Only clears the reference. The inner enumerator is not disposed.
		/// </summary>
		public void Dispose() { m_Enumerator = null; }
	}
}
