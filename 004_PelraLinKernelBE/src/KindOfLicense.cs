/*
 * License kinds numbered from 1, so the default value 0 matches no member; each Description holds
 * a resource key.
 */
using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	public enum KindOfLicense
	{
		/// <summary>
		/// This is the only Description key here that does not begin with KindOfLicense.
		/// </summary>
		[Description("PelralinLicenseCardsGenerator")]
		CardGenerator = 1,
		[Description("KindOfLicenseBasic")]
		Basic = 2,
		[Description("KindOfLicenseProfessional")]
		Professional = 3,
		[Description("KindOfLicenseMultistoreShop")]
		MultistoreShop = 4,
		[Description("KindOfLicenseMultistoreCentral")]
		MultistoreCentral = 5,
		[Description("KindOfLicenseBasicDemo")]
		BasicDemo = 6,
		[Description("KindOfLicenseProfessionalDemo")]
		ProfessionalDemo = 7,
		[Description("KindOfLicenseBasicTemp")]
		BasicTemp = 8,
		[Description("KindOfLicenseProfessionalTemp")]
		ProfessionalTemp = 9
	}
}
