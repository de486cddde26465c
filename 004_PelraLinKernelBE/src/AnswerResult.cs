using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// Represent the result of a wait for operation
    /// </summary>
    public enum AnswerResult
    {
        /// <summary>
        /// The machine has sent a notification in response of  our request
        /// </summary>
        [Description("AnswerResultAck")]
        Ack = 0,
        /// <summary>
        /// The machine has sent a negative response
        /// </summary>
        [Description("AnswerResultNack")]
        Nack = 1,
        /// <summary>
        /// Our request hasn't received answer in a given amount of time
        /// </summary>
        [Description("AnswerResultTimeout")]
        Timeout = 2,
        /// <summary>
        /// An error occoured while executing the request
        /// </summary>
        [Description("AnswerResultError")]
        Error = 3,
        /// <summary>
        /// There were no request to send to the dispenser
        /// </summary>
        [Description("AnswerResultNoOperation")]
        NoOperation = 4
    }
}
