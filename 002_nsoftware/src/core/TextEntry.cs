using System;

namespace nsoftware.core {
    /// <summary>
    /// Eleven text slots and no flags. Each slot is an telronex40be made by its field initializer, so
    /// the constructor has nothing to do and no slot field starts null.
    /// </summary>
    class TextEntry : ICloneable {
        private telronex40be text1 = new telronex40be();
        private telronex40be text2 = new telronex40be();
        private telronex40be text3 = new telronex40be();
        private telronex40be text4 = new telronex40be();
        private telronex40be text5 = new telronex40be();
        private telronex40be text6 = new telronex40be();
        private telronex40be text7 = new telronex40be();
        private telronex40be text8 = new telronex40be();
        private telronex40be text9 = new telronex40be();
        private telronex40be text10 = new telronex40be();
        private telronex40be text11 = new telronex40be();
    
        public TextEntry() {
        }

        public string GetText1() {
            return text1.a();
        }

        public string GetText2() {
            return text2.a();
        }

        public string GetText3() {
            return text3.a();
        }

        public string GetText4() {
            return text4.a();
        }

        public string GetText5() {
            return text5.a();
        }

        public string GetText6() {
            return text6.a();
        }

        public string GetText7() {
            return text7.a();
        }

        public string GetText8() {
            return text8.a();
        }

        public string GetText9() {
            return text9.a();
        }

        public string GetText10() {
            return text10.a();
        }

        public string GetText11() {
            return text11.a();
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

        public void SetText6(String value) {
            text6.m(value);
        }

        public void SetText7(String value) {
            text7.m(value);
        }

        public void SetText8(String value) {
            text8.m(value);
        }

        public void SetText9(String value) {
            text9.m(value);
        }

        public void SetText10(String value) {
            text10.m(value);
        }

        public void SetText11(String value) {
            text11.m(value);
        }

        /// <summary>
        /// Shallow copy: the clone holds the same telronex40be instances as the original. SetTextN on
        /// either one calls m on a shared object rather than on a private copy.
        /// </summary>
        public object Clone() {
            return MemberwiseClone();
        }
    }
}
