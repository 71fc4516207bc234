/*
 * Loads a fixed XML file and returns the text of the root's first child node as a double.
 */
using System;
using System.Xml;
using System.Security.Permissions;

namespace XmlLesenAssembly
{
    public class XmlLesen
    {
        public static double ProvisionAusXmlLesen()
        {
            // Asserting read access lets callers that lack this file permission still reach the
            // load below.
            new FileIOPermission(FileIOPermissionAccess.Read, "C:\\Provision.xml").Assert();

            var doc = new XmlDocument();
            doc.XmlResolver = null;
            doc.Load("C:\\Provision.xml");
            return Convert.ToDouble(doc.DocumentElement.ChildNodes.Item(0).InnerText);
        }  // ProvisionAusXmlLesen
    }  // XmlLesen
}  // XmlLesenAssembly
