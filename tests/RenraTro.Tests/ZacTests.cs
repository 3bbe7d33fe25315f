using System;
using System.IO;
using RenraTro;
using Xunit;

namespace RenraTro.Tests
{
    public class ZacTests
    {
        static string TempFile(string ext)
        {
            return Path.Combine(Path.GetTempPath(), "zac_" + Guid.NewGuid().ToString("N") + ext);
        }

        static ZAC.ZACFile NewDesign(string fn)
        {
            ZAC.ZACFile z = new ZAC.ZACFile();
            z.Initialize(fn);
            new ZAC().LoadZAC_FromResource(ref z);
            return z;
        }

        [Fact]
        public void NewDesign_SavedAndOpened()
        {
            string fn = TempFile(".ZAC");
            try
            {
                ZAC.ZACFile z = NewDesign(fn);
                Assert.True(new ZAC().SaveZAC_ToFile(z));
                ZAC.ZACFile back = NewDesign(fn);
                Assert.True(new ZAC().LoadZAC_ToZAC(fn, ref back));
            }
            finally { File.Delete(fn); }
        }
    }
}
