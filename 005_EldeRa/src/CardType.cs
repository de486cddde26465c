using PelraLin.Kernel.BE;

namespace EldeRa
{
    /// <summary>
    /// Type of the inserted card, as COM clients see it. Each member has the number of the
    /// CardTypes member it stands for, so a CardTypes value casts to it directly.
    /// </summary>
    public enum CardType
    {
        None = (int)CardTypes.None,
        AnonymousUser = (int)CardTypes.AnonymousUser,
        FidelityCard = (int)CardTypes.Fidelity,
        VipBox = (int)CardTypes.VIP,
        Restaurant = (int)CardTypes.Restaurant,
        Service = (int)CardTypes.Service,
        Technical = (int)CardTypes.Technical,
        FingerCard = (int)CardTypes.FingerCard,
        Manager = (int)CardTypes.Manager,
        Maintenance = (int)CardTypes.Maintenance,
        PlantMaintenance = (int)CardTypes.PlantMaintenance,
        PlantAdministration = (int)CardTypes.PlantAdministration
    }
}
