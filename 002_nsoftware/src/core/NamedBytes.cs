/*
 * Holds a name paired with a byte array; the bytes can be replaced through SetValue and the pair
 * cloned.
 */
namespace nsoftware.core {
internal class NamedBytes : telronex40jc {
	private string name = "";
	private byte[] value = new byte[0];
	public NamedBytes(string name, byte[] value) {
		this.name = name;
		this.value = value;
	}
	public string GetName() {
		return name;
	}
	public byte[] GetValue() {
		return value;
	}
	public void SetValue(byte[] newValue) {
		value = telronex40l.i(newValue);
	}
	public override object Clone() {
		// Shallow copy, so the clone shares this object's byte array.
		return MemberwiseClone();
	}
}
}
