/*
 * Checks that the commission reader returns the rate stored in a fixed XML file, and throws
 * FileNotFoundException when that file is missing.
 */
using System.IO;
using Xunit;
using XmlLesenAssembly;

public class XmlLesenTests
{
    const string Pfad = "C:\\Provision.xml";

    [Fact]
    public void ProvisionAusXmlLesen_liefert_den_Satz_aus_der_Datei()
    {
        File.WriteAllText(Pfad, "<Provision><Satz>0.15</Satz></Provision>");
        try { Assert.Equal(0.15, XmlLesen.ProvisionAusXmlLesen()); }
        finally { File.Delete(Pfad); }
    }

    [Fact]
    public void ProvisionAusXmlLesen_ohne_Datei_wirft_FileNotFoundException()
    {
        // Deleting first ensures the file is absent; File.Delete does not throw when there is
        // nothing to delete.
        File.Delete(Pfad);
        Assert.Throws<FileNotFoundException>(() => XmlLesen.ProvisionAusXmlLesen());
    }
}
