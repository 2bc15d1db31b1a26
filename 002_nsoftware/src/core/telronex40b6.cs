/*
 * Keeps a connection (ay), an option bitmask (av), the last reply (@as) and a document (aw) built
 * from that reply, and offers two ways to send a request. c(xml, api) passes the API and XML
 * values to d, stores the text from c4() in @as, loads it into aw, raises a /Error element as a
 * telronex40eh with code 527, and then calls the du() hook. The form overload builds a method
 * address from ay.a(), loads the reply the same way and raises code 527 from error paths the
 * caller gives. Results are then read from aw through af, ah and the b overloads. dv exposes
 * configuration keys such as Certify, TESTMODE, XPath and the raw request and response.
 */
namespace nsoftware.core
{
  internal class telronex40b6: telronex40gh
  {
  
  
    /// <summary>
    /// Masks copied from telronex40h; each protected predicate below tests one of them against the
    /// option mask av.
    /// </summary>
    public static readonly long axz = telronex40h.afh;
    public static readonly long aya = telronex40h.afi;
    public static readonly long ayb = telronex40h.afj;
    public static readonly long d = telronex40h.afk;
    public static readonly long e = telronex40h.afl;
    public static readonly long f = telronex40h.f;
    public static readonly long ayc = telronex40h.g;
    public static readonly long h = telronex40h.h;
    public static readonly long i = telronex40h.i;
    public static readonly long j = telronex40h.j;
    public static readonly long k = telronex40h.k;
    public static readonly long l = telronex40h.l;
    public static readonly long m = telronex40h.m;
    public static readonly long n = telronex40h.n;
    public static readonly long o = telronex40h.o;
    public static readonly long p = telronex40h.p;
    public static readonly long q = telronex40h.afm;
    public static readonly long r = telronex40h.r;
    public static readonly long s = telronex40h.s;
    public static readonly long t = telronex40h.t;
    public static readonly long u = telronex40h.u;
    public static readonly long v = telronex40h.v;
    public static readonly long ayd = telronex40h.w;
    public static readonly long x = telronex40h.x;
    public static readonly long y = telronex40h.y;
    public static readonly long z = telronex40h.z;
    public static readonly long aa = telronex40h.aa;
    public static readonly long ab = telronex40h.ab;
    public static readonly long ac = telronex40h.ac;
    public static readonly long ad = telronex40h.ad;
    public static readonly long aye = telronex40h.ae;
    public static readonly long ayf = telronex40h.af;
    public static readonly long ayg = telronex40h.ag;
    public static readonly long ayh = telronex40h.ah;
    public static readonly long ayi = telronex40h.ai;
    public static readonly long aj = telronex40h.aj;
    public static readonly long ak = telronex40h.ak;
    public static readonly long al = telronex40h.al;
    public static readonly long am = telronex40h.am;
    public static readonly long an = telronex40h.an;
    public static readonly long ao = telronex40h.ao;
    
    /// <summary>
    /// Certify flag: set by g(bool), read by be() and by the Certify key; dt() turns it off.
    /// </summary>
    protected internal bool ap;
    protected internal telronex40be ar = new telronex40be();
    /// <summary>
    /// Test-mode flag, read and written only through the TESTMODE configuration key, and reset to
    /// false by dt().
    /// </summary>
    protected internal bool aq = false;
    /// <summary>
    /// Holds the text of the last reply; b2() returns it, and both send methods and dt() reset it
    /// with g() before use.
    /// </summary>
    protected internal telronex40be @as = new telronex40be();
    protected internal int at;
    /// <summary>
    /// Provider number, kept within 0 to 2 by w(int).
    /// </summary>
    protected internal int au;
    /// <summary>
    /// Option bitmask, set whole by a(long) and cleared to 0 by dt().
    /// </summary>
    protected internal long av;
    /// <summary>
    /// Document the reply text is loaded into; all lookups in this class read from it.
    /// </summary>
    protected internal telronex40k aw;

    /// <summary>
    /// Helper that af, ah and the b overloads hand aw to, together with the path.
    /// </summary>
    protected internal telronex40cc ax = new telronex40cc();
    /// <summary>
    /// Connection object; its a() gives the base address used by both send methods, and bj() and
    /// a(telronex40bq) read and replace it.
    /// </summary>
    protected internal telronex40bq ay = new telronex40bq();

    public telronex40b6(object parent, object context)
      : base(parent, context)
    {
      // aw is built with no parent and only the shared context.
      aw = new telronex40k(null, context);
    }
    
    // Accessors:
    public telronex40bq bj()
    {
      return ay;
    }

    public void a(telronex40bq connection)
    {
      ay = connection;
    }

    public bool be()
    {
      return ap;
    }

    /// <summary>
    /// The password sent with the USERID in the rate requests.
    /// </summary>
    public string cc()
    {
      return ay.e();
    }
    
    public string b2()
    {
      return @as.a();
    }
    
    public string bh()
    {
      return telronex40l.b(ca());
    }
    
    public int bm()
    {
      return au;
    }

    public long b0()
    {
      return av;
    }
    
    public void g(bool certify)
    {
      ap = certify;
    }
    
    public void w(int provider)
    {
      // Only 0, 1 and 2 pass; 3 or -1, for example, throw telronex40eh with code 528 and leave au
      // unchanged.
      if((provider < 0?false:provider < 3) == false)
      {
        throw new telronex40eh(528, "Invalid postage provider.");
      }

      au = provider;
    }

    public void a(long options)
    {
      av = options;
    }
    
    protected internal bool by()
    {
        // Each predicate is true when at least one bit of its mask is set in av; with av at 0, as
        // after dt(), all of them return false.
        return !((av & ayb) == 0);
    }

    protected internal bool bq()
    {
        return !((av & ayf) == 0);
    }

    protected internal bool bu()
    {
        return !((av & ayg) == 0);
    }

    protected internal bool bg()
    {
        return !((av & ayh) == 0);
    }

    protected internal bool bl()
    {
        return !((av & p) == 0);
    }

    protected internal bool b7()
    {
        return !((av & ayi) == 0);
    }

    protected internal bool bk()
    {
        return !((av & aj) == 0);
    }

    protected internal bool bw()
    {
        return !((av & ak) == 0);
    }

    protected internal bool b6()
    {
        return !((av & an) == 0);
    }

    protected internal bool b5()
    {
        return !((av & al) == 0);
    }

    protected internal bool br()
    {
        return !((av & am) == 0);
    }
    
    /// <summary>
    /// Returns the object to its defaults: clears test mode, the connection, the reply buffer and
    /// the document, gives ay the default service address, zeroes av and at, turns certify off,
    /// then calls b0(60) and b8().
    /// </summary>
    public virtual void dt()
    {
      aq = false;
      ay.c();
      @as.g();
      aw.t();
      aw.f(true);
      ay.c("https://secure.shippingapis.com/ShippingAPI.dll");
      av = 0L;
      g(false);
      at = 0;
      b0(60);
      b8();
    }


    public void c(string xml, string api)
    {
      ab(0);
      
      d("API", api);
      d("XML", xml);

      b(0L);
      @as.g();
      
      aw.t();
      aw.f(true);

      // The lock uses the shared w object of telronex40i0, so blocks that lock the same object run
      // one at a time.
      lock(((telronex40i0)this).w)
      {
        aj(ay.a());
        ((telronex40g6)this).a(false, false);
      }

      @as.c(c4());
      aw.r(@as.a());


      // ae throws when aw.h("/Error") holds, so du() is reached only for replies without that
      // element.
      ae("/Error");
      
      // du() is an empty virtual hook here; a subclass can override it to read its results out of
      // aw.
      du();
    }
    
    /// <summary>
    /// Form variant: name and value go to d, the content type is set to
    /// application/x-www-form-urlencoded, and the address is made from ay.a(), a separator and the
    /// method name.
    /// </summary>
    public void a(string name, string value, string method, bool useMethodQuery, string errorCodePath, string errorMessagePath)
    {
      ab(0);
      
      d(name, value);
      
      @as("application/x-www-form-urlencoded");

      b(0L);
      @as.g();
      
      aw.ac();
      aw.f(true);
      
      telronex40be url = new telronex40be();
      
      url.m(ay.a());
      // With useMethodQuery, base B and method M give B?method=M; otherwise "/" is added only when
      // url.l("/") is false, which gives B/M.
      if (useMethodQuery)
      {
        url.k("?method=");
      }
      else if(!url.l("/"))
      {
        url.k("/");
      }
      
      url.k(method);
      aj(url.a());
      // @as holds the request text from bf() before the reply is loaded into aw.
      @as.k(bf());
      aw.r(@as.a());
      
      o(false);
      
      telronex40be errorCode = new telronex40be();
      telronex40be errorMessage = new telronex40be();
      telronex40be error = new telronex40be();
      
      // Both error paths are read with an empty first argument to b(string, string).
      errorCode.m(this.b("", errorCodePath));
      errorMessage.m(this.b("", errorMessagePath));
      
      // The exception is raised only when errorMessage.e() is above 0, so a code alone raises
      // nothing; code 42 with message Bad gives "[42] Bad" in a telronex40eh with code 527.
      if (errorMessage.e() > 0)
      {
        error.c('[');
        error.k(errorCode.a());
        error.k("] ");
        error.k(errorMessage.a());
        throw new telronex40eh(527, error.a());
      }
    }
    
    public string bf()
    {
      // The request text from c4() passed through telronex40l.c.
      return telronex40l.c(c4());
    }
    
    public void ae(string errorPath)
    {
      long errorNumber = 0L;
      string message;
      // With no element at errorPath the method returns quietly; otherwise it always ends by
      // throwing code 527.
      if (!aw.h(errorPath))
      {
        return;
      }
      
      message = "Error response returned from server, but no error number or description given.";
      // If reading Number throws, the default sentence stays, errorNumber stays 0, and any
      // description is appended to that sentence; on success the text begins "[number] ".
      try
      {
          aw.o(errorPath + "/Number");
          message = "[" + aw.u() + "] ";
          errorNumber = bc(aw.u());
      }
      catch (telronex40eh)
      {
      }
      
      // For this one error number a fixed sentence is used in place of the description.
      if (errorNumber == -2147219494L)
      {
          message += "Package dimensions exceed maximum allowed.";
      }
      else
      {
        try
        {
          aw.o(errorPath + "/Description");
          message += aw.u();
        }
        catch (telronex40eh)
        {
        }
      }

      throw new telronex40eh(527, message);
    }
    
    public string af(string path)
    {
      return ax.a(aw, path);
    }
    
    public int ah(string path)
    {
      // Same lookup as af, with the text converted by bc.
      return bc(ax.a(aw, path));
    }
    
    public string b(string path, int index)
    {
      return ax.a(aw, path, index);
    }
    
    public string b(string path, string name)
    {
      return ax.a(aw, path, name);
    }
    
    public void a(string path, string value, telronex40be output)
    {
      ax.a(path, value, output);
    }
    
    public virtual void du()
    {
    }
    
    /// <summary>
    /// Finds the pound count in space-separated text: the token just before the first token for
    /// which g("lbs") is above -1 is parsed with int.Parse. "3 lbs 4 oz" gives 3, and text with no
    /// such token gives 0.
    /// </summary>
    protected internal int ag(string text)
    {
      telronex40eg tokenizer = new telronex40eg();
      telronex40be previous = new telronex40be();
      
      tokenizer.a(text, " ");
      while(tokenizer.d())
      {
        telronex40be token = new telronex40be();
        
        token.m(tokenizer.c());
        if(token.g("lbs") > -1)
        {
          // The number must come right before the unit; int.Parse throws FormatException if that
          // token is not an integer.
          return int.Parse(previous.a());
        }
        
        previous.m(token.a());
      }

      return 0;
    }
    
    /// <summary>
    /// Same scan keyed on "oz": "3 lbs 4 oz" gives 4.
    /// </summary>
    protected internal int ai(string text)
    {
      telronex40eg tokenizer = new telronex40eg();
      telronex40be previous = new telronex40be();
      
      tokenizer.a(text, " ");
      while(tokenizer.d())
      {
        telronex40be token = new telronex40be();
        
        token.m(tokenizer.c());
        if(token.g("oz") > -1)
        {
          return int.Parse(previous.a());
        }
        
        previous.m(token.a());
      }

      return 0;
    }

    /// <summary>
    /// Writes one MailpieceShape element from package.n(). Codes 1 to 10 and 19 to 25 give a fixed
    /// name. Code 31 picks a parcel class from package.b(). Any other code, or 31 with a size
    /// outside 0 to 3, writes no element.
    /// </summary>
    protected internal void a(telronex40eu request, telronex40de package)
    {
      int shape = package.n();
      switch (shape)
      {
        case 1:
          request.a("MailpieceShape", "Card");
          break;
        case 2:
          request.a("MailpieceShape", "Letter");
          break;
        case 3:
           request.a("MailpieceShape", "Flat");
           break;
        case 4:
           request.a("MailpieceShape", "FlatRateEnvelope");
           break;
        case 19:
           request.a("MailpieceShape", "SmallFlatRateBox");
           break;
        case 20:
           request.a("MailpieceShape", "MediumFlatRateBox");
           break;
        case 21:
           request.a("MailpieceShape", "LargeFlatRateBox");
           break;
        case 5:
           request.a("MailpieceShape", "FlatRateLegalEnvelope");
           break;
        case 6:
           request.a("MailpieceShape", "FlatRatePaddedEnvelope");
           break;
        case 7:
           request.a("MailpieceShape", "FlatRateGiftCardEnvelope");
           break;
        case 8:
           request.a("MailpieceShape", "FlatRateWindowEnvelope");
           break;
        case 9:
           request.a("MailpieceShape", "FlatRateCardboardEnvelope");
           break;
        case 10:
           request.a("MailpieceShape", "SmallFlatRateEnvelope");
           break;
        case 22:
           request.a("MailpieceShape", "DVDFlatRateBox");
           break;
        case 23:
           request.a("MailpieceShape", "LargeVideoFlatRateBox");
           break;
        case 24:
           request.a("MailpieceShape", "RegionalRateBoxA");
           break;
        case 25:
           request.a("MailpieceShape", "RegionalRateBoxB");
           break;
        case 31:
          // For example, n() of 31 and b() of 2 give OversizedParcel.
          int size = package.b();
          switch (size)
          {
            case 0:
               request.a("MailpieceShape", "Parcel");
               break;
            case 1:
               request.a("MailpieceShape", "LargeParcel");
               break;
            case 2:
               request.a("MailpieceShape", "OversizedParcel");
               break;
            case 3:
               request.a("MailpieceShape", "IrregularParcel");
               break;
          }
          break;
      }
    }
    
    /// <summary>
    /// For each known key, config.b() true returns the current value; otherwise the key's setter
    /// runs if it has one. After a set, or for a read-only key, telronex40i0.io is returned, and
    /// unknown keys go to the base class.
    /// </summary>
    protected internal override string dv(telronex40aa config)
    {
      if (config.a("FullRequest") || config.a("RawRequest"))
      {
        if (config.b())
        {
          return bh();
        }
      }
      else if (config.a("FullRequestFriendly"))
      {
        if (config.b())
        {
          // The request from bh() is passed with 3 to telronex40l.c.
          return telronex40l.c(3, bh());
        }
      }
      else if (config.a("FullResponse") || config.a("RawResponse"))
      {
        if (config.b())
        {
          return b2();
        }
      }
      else if (config.a("XPath"))
      {
        if (config.b())
        {
          // A read of XPath returns an empty string; the other branch looks config.c() up in aw
          // and returns aw.u() when aw.h finds it.
          return "";
        }
        
        if (aw.h(config.c()))
        {
          aw.o(config.c());
          return aw.u();
        }
      }
      else if (config.a("Certify"))
      {
        if (config.b())
        {
          // Boolean settings are reported as the strings True and False.
          return be() ? "True" : "False";
        }
        
        g(config.h());
      }
      else if (config.a("TESTMODE"))
      {
        if (!config.b())
        {
          aq = config.h();
        }
        else
        {
          return aq ? "True" : "False";
        }
      }
      else
      {
        return base.dv(config);
      }

      return telronex40i0.io;
    }
  }
}
