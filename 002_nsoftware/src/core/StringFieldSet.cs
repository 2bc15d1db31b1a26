/*
 * Keeps four independent string slots, each held in its own telronex40be object, with one getter
 * and one setter per slot that pass straight through to that object's a and m methods. Clear calls
 * g on all four holders, and Clone returns a memberwise copy.
 */
namespace nsoftware.core {
	using System;

	internal class StringFieldSet : System.ICloneable {
		/// <summary>
		/// Each holder is created at construction and never reassigned, so no accessor meets a null
		/// field.
		/// </summary>
		private telronex40be firstField = new telronex40be();
		private telronex40be secondField = new telronex40be();
		private telronex40be thirdField = new telronex40be();
		private telronex40be fourthField = new telronex40be();
		public StringFieldSet() {
		}
		public string GetFirst() {
			return this.firstField.a();
		}
		public string GetSecond() {
			return this.secondField.a();
		}
		public string GetThird() {
			return this.thirdField.a();
		}
		public string GetFourth() {
			return this.fourthField.a();
		}
		public void SetFirst(string value) {
			this.firstField.m(value);
		}
		public void SetSecond(string value) {
			this.secondField.m(value);
		}
		public void SetThird(string value) {
			this.thirdField.m(value);
		}
		public void SetFourth(string value) {
			this.fourthField.m(value);
		}
		/// <summary>
		/// Calls g on each of the four holders in turn; the holders themselves are kept, not
		/// replaced.
		/// </summary>
		public void Clear() {
			this.firstField.g();
			this.secondField.g();
			this.thirdField.g();
			this.fourthField.g();
		}
		public object Clone() {
			// MemberwiseClone copies the four field values as they stand and constructs no new
			// telronex40be instances.
			return this.MemberwiseClone();
		}
	}
}
