/*
 * Holds nine strings for one record, each kept in its own telronex40be object that is created with
 * the record, so no slot is ever null. Each GetValueN reads its slot through a(), each SetValueN
 * hands its argument to m(), and Clear calls g() on all nine slots; the record keeps no other
 * state.
 */
using System;
namespace nsoftware.core
{
    internal class StringRecord : ICloneable
    {
        /// <summary>
        /// Field initializers create all nine holders before the constructor body runs, and no
        /// field is reassigned afterward, so each slot keeps the same holder for the record's
        /// lifetime.
        /// </summary>
        private telronex40be value1 = new telronex40be();
        private telronex40be value2 = new telronex40be();
        private telronex40be value3 = new telronex40be();
        private telronex40be value4 = new telronex40be();
        private telronex40be value5 = new telronex40be();
        private telronex40be value6 = new telronex40be();
        private telronex40be value7 = new telronex40be();
        private telronex40be value8 = new telronex40be();
        private telronex40be value9 = new telronex40be();
        /// <summary>
        /// The constructor body is empty because the field initializers already set up every slot.
        /// </summary>
        public StringRecord()
        {
        }

        /// <summary>
        /// A getter adds no default or conversion, so what it returns, even for a slot never set,
        /// comes only from a() on that slot's holder.
        /// </summary>
        public string GetValue1()
        {
            return this.value1.a();
        }

        public string GetValue2()
        {
            return this.value2.a();
        }

        public string GetValue3()
        {
            return this.value3.a();
        }

        public string GetValue4()
        {
            return this.value4.a();
        }

        public string GetValue5()
        {
            return this.value5.a();
        }

        public string GetValue6()
        {
            return this.value6.a();
        }

        public string GetValue7()
        {
            return this.value7.a();
        }

        public string GetValue8()
        {
            return this.value8.a();
        }

        public string GetValue9()
        {
            return this.value9.a();
        }

        /// <summary>
        /// Setters pass the string on unchanged, null included, and the record itself does no
        /// checking or copying.
        /// </summary>
        public void SetValue1(string value)
        {
            this.value1.m(value);
        }

        public void SetValue2(string value)
        {
            this.value2.m(value);
        }

        public void SetValue3(string value)
        {
            this.value3.m(value);
        }

        public void SetValue4(string value)
        {
            this.value4.m(value);
        }

        public void SetValue5(string value)
        {
            this.value5.m(value);
        }

        public void SetValue6(string value)
        {
            this.value6.m(value);
        }

        public void SetValue7(string value)
        {
            this.value7.m(value);
        }

        public void SetValue8(string value)
        {
            this.value8.m(value);
        }

        public void SetValue9(string value)
        {
            this.value9.m(value);
        }

        /// <summary>
        /// Clear keeps the existing holders and calls g() on each of them, from value1 through
        /// value9.
        /// </summary>
        public void Clear()
        {
            this.value1.g();
            this.value2.g();
            this.value3.g();
            this.value4.g();
            this.value5.g();
            this.value6.g();
            this.value7.g();
            this.value8.g();
            this.value9.g();
        }

        /// <summary>
        /// MemberwiseClone copies only the nine field references, so a clone shares the same
        /// telronex40be instances as its source, and setting or clearing a value through either record
        /// is seen by the other.
        /// </summary>
        public object Clone()
        {
            return base.MemberwiseClone();
        }
    }
}
