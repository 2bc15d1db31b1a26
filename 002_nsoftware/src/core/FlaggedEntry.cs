/*
 * Keeps a bit set of options beside fifteen text slots, each written through m and read through a.
 * Options arrive either as a whole int through SetFlags or one bit at a time from a string through
 * SetFlag0 to SetFlag7. Each string setter tests its value with the virtual Compare and then sets
 * or clears only its own bit, so calls for different bits can come in any order. A later SetFlags
 * overwrites all of them.
 */
using System;

namespace nsoftware.core {
    /// <summary>
    /// Holds fifteen text slots plus an int of option bits. Bits 0 to 7 can also be set from
    /// strings by SetFlag0 to SetFlag7. Each slot is its own telronex40be made by its field initializer,
    /// so no slot field is null.
    /// </summary>
    class FlaggedEntry : ICloneable {
        /// <summary>
        /// SetFlag0 to SetFlag7 touch only bits 0 to 7; higher bits change only through SetFlags.
        /// </summary>
        private int flags;
        private telronex40be field1 = new telronex40be();
        private telronex40be field2 = new telronex40be();
        private telronex40be field3 = new telronex40be();
        private telronex40be field4 = new telronex40be();
        private telronex40be field5 = new telronex40be();
        private telronex40be field6 = new telronex40be();
        private telronex40be field7 = new telronex40be();
        private telronex40be field8 = new telronex40be();
        private telronex40be field9 = new telronex40be();
        private telronex40be field10 = new telronex40be();
        private telronex40be field11 = new telronex40be();
        private telronex40be field12 = new telronex40be();
        private telronex40be field13 = new telronex40be();
        private telronex40be field14 = new telronex40be();
        private telronex40be field15 = new telronex40be();

        public FlaggedEntry() {
            flags=0;
        }

        public string GetField1() {
            return field1.a();
        }

        public string GetField3() {
            return field3.a();
        }

        public string GetField4() {
            return field4.a();
        }

        public string GetField5() {
            return field5.a();
        }

        public string GetField6() {
            return field6.a();
        }

        public string GetField7() {
            return field7.a();
        }

        public string GetField8() {
            return field8.a();
        }

        public string GetField9() {
            return field9.a();
        }

        public string GetField10() {
            return field10.a();
        }

        public string GetField11() {
            return field11.a();
        }

        public string GetField12() {
            return field12.a();
        }

        public int GetFlags() {
            return flags;
        }

        public string GetField13() {
            return field13.a();
        }

        public string GetField14() {
            return field14.a();
        }

        public string GetField15() {
            return field15.a();
        }

        public void SetField1(String value) {
            field1.m(value);
        }

        public void SetField2(String value) {
            field2.m(value);
        }

        public void SetField3(String value) {
            field3.m(value);
        }

        public void SetField4(String value) {
            field4.m(value);
        }

        public void SetField5(String value) {
            field5.m(value);
        }

        public void SetField6(String value) {
            field6.m(value);
        }

        public void SetField7(String value) {
            field7.m(value);
        }

        public void SetField8(String value) {
            field8.m(value);
        }

        public void SetField9(String value) {
            field9.m(value);
        }

        public void SetField10(String value) {
            field10.m(value);
        }

        public void SetField11(String value) {
            field11.m(value);
        }

        public void SetField12(String value) {
            field12.m(value);
        }

        /// <summary>
        /// Overwrites every bit, including any set earlier by SetFlag0 to SetFlag7.
        /// </summary>
        public void SetFlags(int value) {
            flags = value;
        }

        public void SetField13(String value) {
            field13.m(value);
        }

        public void SetField14(String value) {
            field14.m(value);
        }

        public void SetField15(String value) {
            field15.m(value);
        }

        /// <summary>
        /// Any value other than exactly "true" clears the bit, including "True" or " true". The
        /// mask -2 has every bit but bit 0, so flags 7 with "false" becomes 6 and the other bits
        /// are kept. A null value reaches Compare as left and throws NullReferenceException there.
        /// </summary>
        public void SetFlag0(String value) {
            if(Compare(value, "true")==0) {
                flags |= 1;
            } else {
                flags &= -2;
            }
        }

        /// <summary>
        /// Same pattern for bit 1 with mask -3: flags 7 with "false" becomes 5, and flags 0 with
        /// "true" becomes 2.
        /// </summary>
        public void SetFlag1(String value) {
            if(Compare(value, "true")==0) {
                flags |= 2;
            } else {
                flags &= -3;
            }
        }

        public void SetFlag2(String value) {
            if(Compare(value, "true")==0) {
                flags |= 4;
            } else {
                flags &= -5;
            }
        }

        public void SetFlag3(String value) {
            if(Compare(value, "true")==0) {
                flags |= 8;
            } else {
                flags &= -9;
            }
        }

        public void SetFlag4(String value) {
            if(Compare(value, "true")==0) {
                flags |= 16;
            } else {
                flags &= -17;
            }
        }

        public void SetFlag5(String value) {
            if(Compare(value, "true")==0) {
                flags |= 32;
            } else {
                flags &= -33;
            }
        }

        public void SetFlag6(String value) {
            if(Compare(value, "true")==0) {
                flags |= 64;
            } else {
                flags &= -65;
            }
        }

        /// <summary>
        /// Bit 7 (value 128) is the highest bit a string setter reaches; mask -129 keeps bits 0 to
        /// 6 and every bit above 7.
        /// </summary>
        public void SetFlag7(String value) {
            if(Compare(value, "true")==0) {
                flags |= 128;
            } else {
                flags &= -129;
            }
        }

        /// <summary>
        /// Returns 0 only when string.Equals finds the same characters, case-sensitively and with
        /// no trimming, and -1 otherwise, never a positive value. Callers test only for 0, so an
        /// override in a subclass changes what every SetFlagN treats as true. Left must not be
        /// null, since Equals is called on it.
        /// </summary>
        public virtual int Compare(string left, string right) {
            return left.Equals(right)?0:-1;
        }

        /// <summary>
        /// Shallow copy: flags is copied, but the clone shares every telronex40be instance with the
        /// original, so a SetFieldN on either one calls m on the same object.
        /// </summary>
        public object Clone() {
            return MemberwiseClone();
        }
    }
}
