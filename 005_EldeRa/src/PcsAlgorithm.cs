/*
 * Produces a sequence of 16-bit values from two 32-bit integer states. Rand2Seed must run first:
 * until it does, every field is zero and Rand2 returns 0 forever. Each Rand2 call advances both
 * states, so the same seed and type always give the same sequence on a given instance.
 */
namespace EldeRa
{
    internal class PcsAlgorithm
    {
        int SEED_MUL;
        int SEED_ADD;
        int SEED_X;
        int SEED_Y;

        /// <summary>
        /// Only type &amp; 7 chooses the constant pair, but the full byte enters SEED_Y. For
        /// example, type 8 uses the case 0 constants and still gives SEED_Y = seed1 * 8.
        /// </summary>
        public void Rand2Seed(int seed1, byte type)
        {
            switch (type & 7)
            {
                case 0:
                    SEED_MUL = 18030;
                    SEED_ADD = 30714;
                    break;
                case 1:
                    SEED_MUL = 19584;
                    SEED_ADD = 27960;
                    break;
                case 2:
                    SEED_MUL = 19584;
                    SEED_ADD = 30345;
                    break;
                case 3:
                    SEED_MUL = 19599;
                    SEED_ADD = 31083;
                    break;
                case 4:
                    SEED_MUL = 23508;
                    SEED_ADD = 30903;
                    break;
                case 5:
                    SEED_MUL = 18000;
                    SEED_ADD = 27834;
                    break;
                case 6:
                    SEED_MUL = 18000;
                    SEED_ADD = 30903;
                    break;
                case 7:
                    SEED_MUL = 18879;
                    SEED_ADD = 26550;
                    break;
            }


            // A zero seed is replaced with fixed start values. For example, seed1 0 gives SEED_X
            // 0xAA55 and SEED_Y 0xBB66 for every type.
            if (seed1 != 0)
            {
                SEED_X = seed1;
            }
            else
            {
                SEED_X = 0xAA55;
            }

            if (seed1 != 0 && type != 0)
            {
                // In an unchecked context, a large seed1 times type wraps around in int
                // arithmetic.
                SEED_Y = seed1 * type;
            }
            else
            {
                SEED_Y = 0xBB66;
            }
        }

        /// <summary>
        /// Each state becomes its constant times its low 16 bits plus its high 16 bits. For seed1 5
        /// and type 3, X becomes 19599*5 = 97995 and Y becomes 31083*15 = 466245.
        /// </summary>
        public short Rand2()
        {
            SEED_X = (SEED_MUL * (SEED_X & 0xFFFF) + (SEED_X >> 16));
            SEED_Y = (SEED_ADD * (SEED_Y & 0xFFFF) + (SEED_Y >> 16));
            // The shift leaves the low 16 bits of the X term at zero, so the short cast keeps the
            // low 16 bits of SEED_Y. In the example, 466245 & 0xFFFF = 7493 is returned.
            return (short)((SEED_X << 16) + (SEED_Y & 0xFFFF));
        }
    }
}
