/*
 * Stores an integer bit set, an integer code and five text slots, each an telronex40be written
 * through m and read through a. Every constructor but the empty one funnels into the six-argument
 * form, which fills only the second to fifth slots, so the first slot changes only through
 * SetText1. Flag bits are read one at a time by the HasFlag methods or folded into a mode number
 * by GetMode.
 */
using System;

namespace nsoftware.core {
    class CodedEntry : ICloneable {
        private int flags;
        private int code;
        private telronex40be text1 = new telronex40be();
        private telronex40be text2 = new telronex40be();
        private telronex40be text3 = new telronex40be();
        private telronex40be text4 = new telronex40be();
        private telronex40be text5 = new telronex40be();

        /// <summary>
        /// Calls m on no slot, leaving each as its initializer built it, whereas every other
        /// constructor calls m on four slots and passes "" for those it is not given.
        /// </summary>
        public CodedEntry() {
            flags = 0;
            code = 0;
        }

        public CodedEntry(int flagValue, string second, string fourth): this(flagValue, 0, second, "", fourth, "") {
        }

        public CodedEntry(int flagValue, string second): this(flagValue, 0, second, "", "", "") {
        }

        public CodedEntry(int flagValue, int codeValue, string second): this(flagValue, codeValue, second, "", "", "") { 
        }

        /// <summary>
        /// Arguments come fifth slot first: new CodedEntry("x", "y") stores x in text5 and y in
        /// text3, with flags and code 0.
        /// </summary>
        public CodedEntry(string fifth,
                string third)
            : this(0, 0, "", fifth, "", third) {
        }

        /// <summary>
        /// Parameter order is not slot order: second goes to text2, fifth to text5, fourth to text4
        /// and third to text3.
        /// </summary>
        public CodedEntry(int flagValue,
                int codeValue,
                string second,
                string fifth,
                string fourth,
                string third) {
            flags = flagValue;
            code = codeValue;
            text2.m(second);
            text5.m(fifth);
            text4.m(fourth);
            text3.m(third);
        }

        public string GetText1() {
            return text1.a();
        }

        public string GetText2() {
            return text2.a();
        }

        /// <summary>
        /// Bit 32 is tested before bit 64, so flags 96 gives 1, flags 64 gives 2, and flags with
        /// neither bit give 0.
        /// </summary>
        public int GetMode() {
            if ((flags & 32) != 0) {
                return 1;
            }
            if ((flags & 64) != 0) {
                return 2;
            }
            return 0;
        }

        public string GetText3() {
            return text3.a();
        }

        public string GetText4() {
            return text4.a();
        }

        public bool HasFlag1() {
            return(flags & 1)!=0;
        }

        public bool HasFlag2() {
            return(flags & 2)!=0;
        }

        public bool HasFlag4() {
            return(flags & 4)!=0;
        }

        public bool HasFlag128() {
            return(flags & 128)!=0;
        }

        public string GetText5() {
            return text5.a();
        }

        public int GetFlags() {
            return flags;
        }

        public int GetCode() {
            return code;
        }

        public void SetText1(String value) {
            text1.m(value);
        }

        public void SetText2(String value) {
            text2.m(value);
        }

        public void SetText3(String value) {
            text3.m(value);
        }

        public void SetText4(String value) {
            text4.m(value);
        }

        public void SetText5(String value) {
            text5.m(value);
        }

        /// <summary>
        /// Replaces the whole int, so what GetMode and every HasFlag method report changes with it.
        /// </summary>
        public void SetFlags(int value) {
            flags = value;
        }

        public void SetCode(int value) {
            code = value;
        }

        /// <summary>
        /// Shallow copy: flags and code are copied by value, while the telronex40be slots are shared
        /// with the original.
        /// </summary>
        public object Clone() {
            return MemberwiseClone();
        }
    }
}
