using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
	/// <summary>
	/// Defines the result of a finger print computing operation
	/// </summary>
	public enum FingerPrintResult
	{
		/// <summary>
		/// The finger printer responded correctly and its ready to aquire an image
		/// </summary>
		[Description("FingerPrinterReady")]
		FingerPrinterReady = 0,
		/// <summary>
		/// The finger printer aquired an image correctly
		/// </summary>
		[Description("ImageAcquired")]
		ImageAcquired = 1,
		/// <summary>
		/// The finger printer didn't aquire an image. the succesful execution of the operation allows to refresh the image
		/// </summary>
		[Description("ImageNotAcquired")]
		ImageNotAcquired = 2,
		/// <summary>
		/// In case of enrollment the finger printer recognizes an already enrolled finger image
		/// </summary>
		[Description("ImageAlreadyEnrolled")]
		ImageAlreadyEnrolled = 3,
		/// <summary>
		/// The finger printer didn't responded within a predefined amount of time
		/// </summary>
		[Description("Timeout")]
		Timeout = 4,
		/// <summary>
		/// An error occoured during the execution of the task
		/// </summary>
		[Description("Error")]
		Error = 5,
		/// <summary>
		/// The finger printer didn't receive the aquire image  instruction, because the operation of enrolment was aborted
		/// </summary>
		[Description("EnrolmentAborted")]
		EnrolmentAborted = 6,
		/// <summary>
		/// The finger printer didn't responde to ready-check
		/// </summary>
		[Description("FingerPrinterNotReady")]
		FingerPrinterNotReady = 7,
		/// <summary>
		/// The corrent operation cannot be executed because there already is another enrolment taking place
		/// </summary>
		[Description("FingerPrinterAlreadyInEnrolment")]
		FingerPrinterAlreadyInEnrolment = 8
	}
}
