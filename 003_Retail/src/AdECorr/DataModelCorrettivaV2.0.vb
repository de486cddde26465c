' Declares the code lists that XmlSerializer writes by member name under the v2.0 schema
' namespace. They share names with types in AdE but are separate types, so values move between the
' two sets only by cast or by parsing the name.
Imports System.Xml.Serialization

Namespace AdECorr

  <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0"),
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0")>
  Public Enum NaturaType
    N1
    N2
    N3
    N4
    N5
    N6
    N7
  End Enum

  <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0"),
   System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0")>
  Public Enum DeducibileType

    SI
  End Enum

  <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0"),
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0")>
  Public Enum EsigibilitaIVAType

    D

    I

    S
  End Enum

  <Serializable(), System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v2.0"),
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0")>
  Public Enum NazioneITType

    IT
  End Enum
End Namespace
