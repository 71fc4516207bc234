' Stand-in for the currency web service Waehrungsrechner.asmx: konvertiereWaehrung returns the euro
' amount times the exchange rate Kurs (setting WAEHRUNGSRECHNER_KURS), typed as xsd:double.
Imports System.Xml
Imports <xmlns="http://tempuri.org/WaehrungsrechnerWebdienst/Service1">
Imports <xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance">

Module Waehrungsrechner

    Public Kurs As Double

    Public Function Beantworte(aufruf As XElement) As XElement
        Dim euro = XmlConvert.ToDouble(aufruf.<euro>.Value)
        Return <konvertiereWaehrungResponse>
                   <konvertiereWaehrungResult xsi:type="xsd:double"><%= XmlConvert.ToString(euro * Kurs) %></konvertiereWaehrungResult>
               </konvertiereWaehrungResponse>
    End Function

End Module
