/*
 * Wraps a core telronex40er object holding a reference's number, carton count, reference type and
 * weight. Setters hand values to the core object and rethrow its telronex40eh errors as
 * InShipException. Dispose releases the core object, and Clone copies it so that the clone is
 * independent.
 */
using System;
using System.ComponentModel;

namespace nsoftware.InShip {
[TypeConverter(typeof(ExpandableObjectConverter))]
public class ReferenceDetail : System.ICloneable, System.IDisposable, nsoftware.core.IDescriptiveObject
{
  private nsoftware.core.telronex40er obj = null;

  public ReferenceDetail() {
    obj = new nsoftware.core.telronex40er();
  }

  internal ReferenceDetail(nsoftware.core.telronex40er obj) {
    this.obj = obj;
  }

  internal nsoftware.core.telronex40er Unwrap() {
    return obj;
  }

  [DefaultValue("")]
  public string Number {
    get {
      return obj.d();
    }
    set {
      try {
        obj.d(value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue(0)]
  public int NumberOfCartons {
    get {
      return obj.c();
    }
    set {
      try {
        obj.c(value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue(TFreightReferenceTypes.frtBillOfLadingNumber)]
  public TFreightReferenceTypes ReferenceType {
    get {
      // Cast without a range check, so an integer outside TFreightReferenceTypes yields an unnamed
      // enum value.
      return (TFreightReferenceTypes)obj.b();
    }
    set {
      try {
        obj.b((int)value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }

  /// <summary>
  /// The weight is held as text, and its declared default is "0".
  /// </summary>
  [DefaultValue("0")]
  public string Weight {
    get {
      return obj.a();
    }
    set {
      try {
        obj.a(value);
      }
      catch (nsoftware.core.telronex40eh ex) {
        throw new InShipException(ex);
      }
    }
  }


  /// <summary>
  /// After this call, the properties and Clone throw NullReferenceException, while
  /// GetDescriptiveProps returns an empty array.
  /// </summary>
  public void Dispose()
  {
    if (obj != null & obj is IDisposable)
    {
      ((IDisposable)obj).Dispose();
    }
    obj = null;
  }
  
  public object Clone()
  {
    return new ReferenceDetail((nsoftware.core.telronex40er)obj.Clone());
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  public string[] GetDescriptiveProps()
  {
    if (obj is nsoftware.core.IDescriptiveObject) return ((nsoftware.core.IDescriptiveObject)obj).GetDescriptiveProps(); else return new string[0];
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  public bool GetShouldSerialize() 
  {
    if (obj is nsoftware.core.IDescriptiveObject) return ((nsoftware.core.IDescriptiveObject)obj).GetShouldSerialize(); else return false;
  }
}

}//end of namespace
