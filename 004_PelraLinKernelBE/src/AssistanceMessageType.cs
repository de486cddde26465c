/*
 * Two kinds of assistance message, valued by declaration order: Question is 0 and Answer is 1.
 */
namespace PelraLin.Kernel.BE
{
    public enum AssistanceMessageType
    {
        Question,
        Answer
    }
}
