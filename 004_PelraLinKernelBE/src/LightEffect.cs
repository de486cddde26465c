using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Identifies custom effect to be applied within animation act on the lights
	/// </summary>
	public enum LightEffect
	{
		/// <summary>
		/// Remains steady
		/// </summary>
		[Description("LightEffect_None")]
		None				= 0, 
			// las luces varia entre encendido y apagado 
		[Description("LightEffect_Blinking")]
	    Blinking			= 1, 
			// las luces se prenden secuencialmente  
		[Description("LightEffect_Sequential")]
		Sequential			= 2, 
			// las luces se prenden en oposición de fase 
		[Description("LightEffect_SequentialNegative")]
		SequentialNegative	= 3, 
			// las luces se prenden secuencialmente pero con una transición suave 
		[Description("LightEffect_Gingle")]
		Gingle				= 4, 
			// las luces se prenden en oposición de fase pero con una transición suave 
		[Description("LightEffect_GingleNegative")]
        GingleNegative		= 5, 
			// las luces se prenden alternadas de a dos pero con una transición suave 
		[Description("LightEffect_Alternate")]
		Alternate			= 6, 
			// las luces se prenden y apagan todas juntas, encendido sólido 
		[Description("LightEffect_AllOn")]
		AllOn				= 7, 
	}
}
