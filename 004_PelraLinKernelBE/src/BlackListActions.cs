using System.ComponentModel;

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// Represent the list of all possible operations  on blacklist
    /// </summary>
    public enum BlackListActions
    {
        /// <summary>
        /// Usa  questa action per aggiungere alla uno o più carte  alla blacklist.
        /// </summary>
        [Description("BlackListManagment_Add")]
        Add = 0x41,
        /// <summary>
        /// Usa questa action per rimuovere dalla blacklist una o più  carte 
        /// </summary>
        [Description("BlackListManagment_Remove")]
        Remove = 0x52
    }
}
