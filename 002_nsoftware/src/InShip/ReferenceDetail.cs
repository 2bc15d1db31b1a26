using System;
using System.ComponentModel;

namespace nsoftware.InShip {
/// <summary>
/// Reference-number wrapper. Values are checked in the core object, and a rejected value becomes
/// InShipException.
/// </summary>
[TypeConverter(typeof(ExpandableObjectConverter))]
public class ReferenceDetail : System.ICloneable, System.IDisposable, nsoftware.core.IDescriptiveProps
{
  private nsoftware.core.ReferenceDetailCore obj = null;

  public ReferenceDetail() {
    obj = new nsoftware.core.ReferenceDetailCore();
  }

  /// <summary>
  /// The core object is shared, not copied, so edits are seen wherever the same core object is
  /// held.
  /// </summary>
  internal ReferenceDetail(nsoftware.core.ReferenceDetailCore obj) {
    this.obj = obj;
  }

  internal nsoftware.core.ReferenceDetailCore Unwrap() {
    return obj;
  }

  [DefaultValue("")]
  public string Number {
    get {
      return obj.GetNumber();
    }
    set {
      try {
        obj.SetNumber(value);
      }
      catch (nsoftware.core.CoreException ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue(0)]
  public int NumberOfCartons {
    get {
      return obj.GetNumberOfCartons();
    }
    set {
      try {
        obj.SetNumberOfCartons(value);
      }
      catch (nsoftware.core.CoreException ex) {
        throw new InShipException(ex);
      }
    }
  }

  [DefaultValue(TFreightReferenceTypes.frtBillOfLadingNumber)]
  public TFreightReferenceTypes ReferenceType {
    get {
      return (TFreightReferenceTypes)obj.GetReferenceType();
    }
    set {
      try {
        obj.SetReferenceType((int)value);
      }
      catch (nsoftware.core.CoreException ex) {
        throw new InShipException(ex);
      }
    }
  }

  /// <summary>
  /// Weight is a string whose default is "0", unlike the empty-string defaults on the other string
  /// properties. The value is handed to the core object without parsing.
  /// </summary>
  [DefaultValue("0")]
  public string Weight {
    get {
      return obj.GetWeight();
    }
    set {
      try {
        obj.SetWeight(value);
      }
      catch (nsoftware.core.CoreException ex) {
        throw new InShipException(ex);
      }
    }
  }


  /// <summary>
  /// The non-short-circuit &amp; is harmless here, because the 'is' test is already false for null.
  /// After Dispose, obj is null and later calls throw NullReferenceException.
  /// </summary>
  public void Dispose()
  {
    if (obj != null & obj is IDisposable)
    {
      ((IDisposable)obj).Dispose();
    }
    obj = null;
  }
  
  /// <summary>
  /// The clone gets its own core object, so edits to the clone do not touch the source.
  /// </summary>
  public object Clone()
  {
    return new ReferenceDetail((nsoftware.core.ReferenceDetailCore)obj.Clone());
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  public string[] GetDescriptiveProps()
  {
    if (obj is nsoftware.core.IDescriptiveProps) return ((nsoftware.core.IDescriptiveProps)obj).GetDescriptiveProps(); else return new string[0];
  }

  [EditorBrowsable(EditorBrowsableState.Never)]
  public bool GetShouldSerialize() 
  {
    if (obj is nsoftware.core.IDescriptiveProps) return ((nsoftware.core.IDescriptiveProps)obj).GetShouldSerialize(); else return false;
  }
}

}//end of namespace
