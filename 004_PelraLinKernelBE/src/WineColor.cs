using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Represent to the main categories a wine can be classified in
	/// </summary>
	public enum WineColor
	{
		/// <summary>
		/// Wine category red
		/// </summary>
		[Description("WineColorRed")]
		Red = 0,
		/// <summary>
		/// Wine category rose
		/// </summary>
		[Description("WineColorRose")]
		Rose = 1,
		/// <summary>
		/// Wine category white
		/// </summary>
		[Description("WineColorWhite")]
		White = 2,
		/// <summary>
		/// Oil category
		///
		/// </summary>
		[Description("WineColorOil")]
		Oil = 3,
		/// <summary>
		/// Whisky category
		///
		/// </summary>
		[Description("WineColorWhiskey")]
		Whiskey = 4,
		/// <summary>
		/// Vodka category
		///
		/// </summary>
		[Description("WineColorVodka")]
		Vodka = 5,
		/// <summary>
		/// Limoncello category
		///
		/// </summary>
		[Description("WineColorLimoncello")]
		Limoncello = 6,
		/// <summary>
		/// Amaro category
		///
		/// </summary>
		[Description("WineColorAmaro")]
		Amaro = 7,
		/// <summary>
		/// Withe sparkling wines
		/// </summary>
		[Description("WineColorSparkling")]
		Sparkling = 8,
        /// <summary>
        /// Sake category
        ///
        /// </summary>
        [Description("WineColorSake")]
        Sake = 9
	}
}
