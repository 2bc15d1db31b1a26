/*
 * Builds and runs a freight rate request on top of the telronex40af writers, then copies the
 * response into the shared result fields. c() clears earlier results, writes the SOAP envelope in
 * a fixed order, passes the text to t() and calls v(), which throws 527 on a SOAP fault before
 * anything is read. Alerts are then joined into arr, which dv exposes as Warning. Each Rate
 * becomes a telronex40g4 in asi, and the total charge, billable weight and dimensional weight go
 * into atj, ati and atk. The constructor resets all settings through cw().
 */
namespace nsoftware.core
{
    using nsoftware.core.j2cs;
    using nsoftware.InShip;
    using System;

    internal class telronex40gy : telronex40af
    {
        /// <summary>
        /// Index that telronex40dj.g maps to the Service Code in c(); cw sets it back to 0.
        /// </summary>
        private int serviceType;
        internal telronex40gx atr;

        public telronex40gy(object owner, object context) : base(owner, context)
        {
            if (owner is telronex40gx)
            {
                // atr stays null unless the owner is a telronex40gx.
                this.atr = (telronex40gx) owner;
            }
            // Any telronex40eh thrown by the initial reset is ignored, so construction still succeeds.
            try
            {
                this.cw();
            }
            catch (telronex40eh)
            {
            }
        }

        public int a()
        {
            return this.serviceType;
        }

        public void a(int value)
        {
            this.serviceType = value;
        }

        /// <summary>
        /// d() and b() return the sender and recipient names that c() writes in ShipFrom and
        /// ShipTo.
        /// </summary>
        public string d()
        {
            return this.p();
        }

        public void b(string value)
        {
            this.d(value);
        }

        public string b()
        {
            return this.al();
        }

        public void a(string value)
        {
            this.g(value);
        }

        public override void cw()
        {
            this.serviceType = 0;
            base.cw();
        }

        public void c()
        {
            telronex40eu writer = new telronex40eu();
            // Results from an earlier call are cleared first, so if v() throws, nothing from a
            // previous request is left in asi, the totals or the warning text.
            this.asi.Clear();
            this.ati.g();
            this.atk.g();
            this.atj.g();
            this.atj.g();
            this.ati.g();
            this.atk.g();
            this.arr.g();
            writer.m("<soap:Envelope xmlns:soap='http://schemas.xmlsoap.org/soap/envelope/' xmlns:xsi='http://www.w3.org/2001/XMLSchema-instance' xmlns:xsd='http://www.w3.org/2001/XMLSchema'>");
            this.l(writer);
            writer.k("<soap:Body>");
            writer.k("<FreightRateRequest xmlns='http://www.ups.com/XMLSchema/XOLTWS/FreightRate/v1.0'>");
            writer.k("<Request xmlns='http://www.ups.com/XMLSchema/XOLTWS/Common/v1.0'>");
            writer.a("RequestOption", this.ah());
            writer.k("</Request>");
            this.a(writer, "ShipFrom", this.d(), this.a8(), this.a9(), this.n(), this.bq(), this.bc(), this.z(), this.ax(), this.a2(), "", "");
            this.a(writer, "ShipTo", this.b(), this.be(), this.av(), this.ag(), this.b0(), this.br(), this.@as(), this.bl(), this.bw(), "", "");
            // Payment, Service, handling units and commodities are written before i(writer),
            // because a(writer, false) sets the dangerous-goods flag that i reads.
            this.j(writer);
            writer.b("Service");
            writer.a("Code", telronex40dj.g(this.serviceType));
            writer.c("Service");
            this.k(writer);
            this.a(writer, false);
            this.i(writer);
            writer.c("FreightRateRequest");
            writer.k("</soap:Body>");
            writer.k("</soap:Envelope>");
            this.t(writer.a());
            this.v();
            // Alerts are read by 1-based XPath index until the first one that cannot be located,
            // with i - 1 passed to a(...). From the second alert on, CRLF separates the entries,
            // so two alerts give "Code: [c1] Description: [d1]\r\nCode: [c2] Description: [d2]".
            for (int i = 1; true; i++)
            {
                telronex40be alertPath = new telronex40be();
                alertPath.m("/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/common:Response/common:Alert[");
                alertPath.f(i);
                alertPath.k("]");
                try
                {
                    ((telronex40h) this).ap.o(alertPath.a());
                }
                catch (telronex40eh)
                {
                    break;
                }
                if (i > 1)
                {
                    this.arr.k("\r\n");
                }
                this.arr.k("Code: [");
                this.arr.k(this.a("/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/common:Response/common:Alert", i - 1, "/common:Code"));
                this.arr.k("]");
                this.arr.k(" Description: [");
                this.arr.k(this.a("/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/common:Response/common:Alert", i - 1, "/common:Description"));
                this.arr.k("]");
            }
            // Rates are read the same way, giving one telronex40g4 per Rate with its type code,
            // description and factor value.
            for (int j = 1; true; j++)
            {
                telronex40be ratePath = new telronex40be();
                ratePath.m("/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/freightRate:Rate[");
                ratePath.f(j);
                ratePath.k("]");
                try
                {
                    ((telronex40h) this).ap.o(ratePath.a());
                }
                catch (telronex40eh)
                {
                    break;
                }
                telronex40g4 rate = new telronex40g4();
                string rateCode = this.a("/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/freightRate:Rate", j - 1, "/freightRate:Type/freightRate:Code");
                rate.a(rateCode);
                // For a known rate type code, the description comes from telronex40dj; otherwise the
                // description from the response is used.
                int rateIndex = telronex40dj.a(rateCode);
                if (rateIndex > -1)
                {
                    rate.c(telronex40dj.c(rateIndex));
                }
                else
                {
                    rate.c(this.a("/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/freightRate:Rate", j - 1, "/freightRate:Type/freightRate:Description"));
                }
                rate.b(this.a("/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/freightRate:Rate", j - 1, "/freightRate:Factor/freightRate:Value"));
                this.asi.Add(rate);
            }
            string totalChargePath = "/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/freightRate:TotalShipmentCharge/freightRate:MonetaryValue";
            string billableWeightPath = "/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/freightRate:BillableShipmentWeight/freightRate:Value";
            string dimensionalWeightPath = "/soapenv:Envelope/soapenv:Body/freightRate:FreightRateResponse/freightRate:DimensionalWeight/freightRate:Value";
            // The three totals are read after the loops and stored in atj, ati and atk, where
            // am(), g() and j() return them.
            this.atj.m(this.aq(totalChargePath));
            this.ati.m(this.aq(billableWeightPath));
            this.atk.m(this.aq(dimensionalWeightPath));
        }
    }
}
