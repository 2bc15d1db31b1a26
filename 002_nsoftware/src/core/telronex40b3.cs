/*
 * Builds outgoing requests from an ordered list of name/value pairs and passes each inherited
 * transport event on to an owning telronex40e5. Callers add pairs with a(name, value), then start
 * a send with b9 or b(url). Both first run AppendParameters, which puts the pairs into the request
 * body or onto the URL depending on the content type. After the send they call Finish unless aqo
 * was set to true along the way. Reset clears the pairs and then runs the base reset steps in a
 * fixed order; the constructor and b() both use it.
 */
using System.Xml.XPath;
using nsoftware;

namespace nsoftware.core{
	/// <summary>
	/// Wraps the base transport with a list of name/value parameters and forwards each base event
	/// to the parent when the parent is an telronex40e5; with any other parent every event is dropped.
	/// </summary>
	internal class telronex40b3 : telronex40aj{
		/// <summary>
		/// Set only when the parent is a telronex40e5 and null otherwise, which is why every
		/// forwarder checks it before calling.
		/// </summary>
		private telronex40e5 eventSink = null;
		/// <summary>
		/// Pairs are kept in the order they were added. Duplicate names are allowed and each one is
		/// emitted. The list is emptied only by Reset.
		/// </summary>
		private j2cs.telronex40j parameters = new j2cs.telronex40j();
		/// <summary>
		/// A scratch buffer reused by a(string); it is cleared at the start of each call, so the
		/// returned bytes hold only the latest text.
		/// </summary>
		internal telronex40be aqt = new telronex40be();
		public telronex40b3(object parent, object context)
			: base(parent, context){
			if (parent is telronex40e5){
				eventSink = (telronex40e5)(parent);
			}
			// A telronex40eh thrown by Reset during construction is swallowed, so the object is
			// still created.
			try{
				Reset();
			} catch (telronex40eh){
			}
		} //
		public j2cs.telronex40j d(){
			return parameters;
		} //
		public override void cb(int code, string description){
			if (eventSink != null)
				eventSink.d(code, description);
		} //
		public override void cc(string name, int code, string text, string extra){
			if (eventSink != null)
				eventSink.a(name, code, text);
		} //
		public override void cd(string name, bool[] flags){
			if (eventSink != null)
				eventSink.a(name, flags);
		} //
		public override void ce(int code, string text){
			if (eventSink != null)
				eventSink.e(code, text);
		} //
		public override void cf(string name, string value){
			// Unlike the other forwarders, this one also needs t to be null before it forwards.
			if (! (eventSink == null || (t != null))) eventSink.a(name, value);
		} //
		public override void ds(int code, string text){
			if (eventSink != null)
				eventSink.f(code, text);
		} //
		public override void cg(string name, string value, string text, string extra, string detail, bool flag){
			if (eventSink != null)
				eventSink.a(name, value, text, extra, detail, flag);
		} //
		public override void ch(string name, int code, string text){
			if (eventSink != null)
				eventSink.b(name, code, text);
		} //
		public override void ci(byte[] data){
			if (eventSink != null)
				eventSink.a(data);
		} //
		public override void cj(string text){
			if (eventSink != null)
				eventSink.e(text);
		} //
		public override void ck(string name, string value, string text, bool flag){
			if (eventSink != null)
				eventSink.a(name, value, text, flag);
		} //
		/// <summary>
		/// Reuses the four-argument event with the value in second place, empty strings around it
		/// and false as the flag; ct does the same through b.
		/// </summary>
		public override void cl(string value){
			if (eventSink != null)
				eventSink.a("", value, "", false);
		} //
		public override void cm(string text){
			if (eventSink != null)
				eventSink.f(text);
		} //
		public override void cn(string name, string[] values){
			if (eventSink != null)
				eventSink.a(name, values);
		} //
		public override void co(string text){
			if (eventSink != null)
				eventSink.g(text);
		} //
		public override void cp(string text){
			if (eventSink != null)
				eventSink.h(text);
		} //
		public override void cq(string text){
			if (eventSink != null)
				eventSink.i(text);
		} //
		public override void cr(string name, string value){
			if (eventSink != null)
				eventSink.b(name, value);
		} //
		public override void cs(string name, string value, string text, bool flag){
			if (eventSink != null)
				eventSink.b(name, value, text, flag);
		} //
		public override void ct(string value){
			if (eventSink != null)
				eventSink.b("", value, "", false);
		} //
		public override void cu(string name, string value){
			if (eventSink != null)
				eventSink.c(name, value);
		} //
		public override void b3(byte[] data, string name, string value, string text, bool[] flags){
			if (eventSink != null)
				eventSink.b3(data, name, value, text, flags);
		} //
		public override void b2(string text){
			if (eventSink != null)
				eventSink.b2(text);
		} //
		public virtual void b(){
			Reset();
		} //
		/// <summary>
		/// Pairs are cleared first, then base.cb(), cr() and base.b() run in that order.
		/// </summary>
		private void Reset(){
			parameters.Clear();
			base.cb();
			cr();
			base.b();
		} //
		public void a(string name, string value){
			telronex40bu parameter = new telronex40bu();
			parameter.b(name);
			parameter.a(value);
			parameters.Add(parameter);
		} //
		public byte[] a(string text){
			aqt.g();
			aqt.m(text);
			aqt.f();
			return (aqt.c());
		} //
		/// <summary>
		/// aqo is cleared before the send; if the send leaves it false, Finish runs afterwards.
		/// b(string) below follows the same steps but sends through ca instead of base.b9.
		/// </summary>
		public override void b9(string url){
			telronex40be target = new telronex40be();
			aqo = false;
			target.m(url);
			AppendParameters(target);
			base.b9(target.a());
			if (!aqo){
				Finish();
			}
		} //
		public void b(string url){
			telronex40be target = new telronex40be();
			aqo = false;
			target.m(url);
			AppendParameters(target);
			ca(target.a());
			if (!aqo){
				Finish();
			}
		} //
		protected internal override string dv(telronex40aa setting){
			return (base.dv(setting));
		} //
		/// <summary>
		/// Joins the pairs as name=value separated by '&amp;', with no trailing separator; for
		/// example a=1 and b=2 give "a=1&amp;b=2". Nothing is changed when the list is empty.
		/// </summary>
		private void AppendParameters(telronex40be target){
			if (parameters.a() <= 0)
				return;
			telronex40be query = new telronex40be();
			for (int index = 0; index < parameters.a(); index++){
				telronex40bu parameter = (telronex40bu)(parameters.d(index));
				query.h(parameter.b());
				query.c('=');
				query.h(parameter.a());
				if (index < parameters.a() - 1){
					query.c('&');
				}
			}
			// With a form-urlencoded content type, the joined pairs are appended after the
			// existing ca() text and the result is passed to a as bytes. The URL stays unchanged.
			if (g(cf(), "application/x-www-form-urlencoded") == 0){
				telronex40be body = new telronex40be();
				body.b(ca());
				body.c(query.c());
				a(body.c());
			} else{
				// Otherwise the pairs go onto the URL: "/p" becomes "/p?a=1&b=2", while "/p?x=1"
				// becomes "/p?x=1&a=1&b=2".
				if (target.g("?") <= 0){
					target.c('?');
				} else{
					target.c('&');
				}
				target.k(query.a());
			}
		} //
		private void Finish(){
			i();
		} //
	} //telronex40b3
} //nsoftware.core
