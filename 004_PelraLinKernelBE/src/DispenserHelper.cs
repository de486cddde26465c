#region "Classes usadas"

using System;
using System.Globalization;

#endregion

namespace PelraLin.Kernel.BE
{
    /// <summary>
    /// Define helper methods for get machine characteristics
    /// </summary>
    static public class DispenserHelper
    {
        /// <summary>
        /// Get the protocol machine type from dispenser row that contains table.
        /// </summary>
        /// <param name="rowDispenser">dispenser row that contains table.</param>
        /// <returns>Types of pelralin machine.</returns>
        static public ProtocolMachineTypes WhatIsProtocolMachineType(DispensersDS.DispensersRow rowDispenser)
        {

            // The first character of the product code carries the protocol type. A null row value
            // or an empty product code throws before any mapping happens.
            string machineTypeStr = rowDispenser.ProductCode.Substring(0, 1);

            if (Char.IsLetter(machineTypeStr, 0))
            {
                // A letter is replaced by its ASCII code as a decimal string, so 'A' becomes "65".
                // That lets letter codes and digit codes share one integer-valued enum. A
                // non-ASCII letter is encoded as '?', which gives "63".
                machineTypeStr = System.Text.Encoding.ASCII.GetBytes(machineTypeStr)[0].ToString(CultureInfo.InvariantCulture);
            }

            // A digit such as "3" converts to 3. Any other non-letter character makes
            // Convert.ToInt32 throw FormatException. The cast never checks that the number is a
            // defined ProtocolMachineTypes member.
            return (ProtocolMachineTypes)Convert.ToInt32(machineTypeStr, CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// Gets serie of dispenser specified on row that contains tupla from dispenser table.
        /// </summary>
        /// <param name="rowDispenser">row that contains tupla from dispenser table.</param>
        /// <returns>serie of dispenser.</returns>
        static public MachineSerie WhatIsTheSerie(DispensersDS.DispensersRow rowDispenser)
        {
            return WhatIsTheSerie(rowDispenser.ProductCode);
        }

        /// <summary>
        /// Gets serie of dispenser from productCode
        /// </summary>
        /// <param name="productCode">code for product where serie will be returned.</param>
        /// <returns>serie of dispenser.</returns>
        static public MachineSerie WhatIsTheSerie(String productCode)
        {
            // The series is the third character of the product code, so the code needs at least
            // three characters or Substring throws ArgumentOutOfRangeException.
            string serie = productCode.Substring(2, 1);

            //Exist a serie called H, this serie is greater than G
            //Example: serie list A...:..G:H
            //So, if my serie is H, i need change H to 2.
            if (serie.ToUpper() == "H")
            {
                // After this and the two checks below, "H", "h" and "7" all yield 2, and "8"
                // yields 4. Only "H" is compared case-insensitively.
                serie = 2.ToString(CultureInfo.InvariantCulture);
            }

            //Exist a serie 7
            //So, if my serie is 7, i need change 7 to 2.
            if (serie == "7")
            {
                serie = 2.ToString(CultureInfo.InvariantCulture);
            }

            //Exist a serie 8
            //So, if my serie is 8, i need change 8 to 4.
            if (serie == "8")
            {
                serie = 4.ToString(CultureInfo.InvariantCulture);
            }


            // Any remaining non-numeric character, such as "A", makes Convert.ToInt32 throw
            // FormatException instead of returning a series. The cast does not check that the
            // value is a defined MachineSerie.
            return (MachineSerie)Convert.ToInt32(serie, CultureInfo.InvariantCulture);
        }

        /// <summary>
        /// This passes straight through to WhatIsTheSerie(string), so both names must keep giving
        /// the same result.
        /// </summary>
        static public MachineSerie  GetMachineSerie(String productCode)
        {
            return WhatIsTheSerie(productCode);
        } 

        /// <summary>
        /// Get type of machine, from product code.
        /// </summary>
        /// <param name="productCode">code of product where get the type of machine. The product code is formed in this way:
        /// Protocol Machine Type        :=          H
        /// Machines Type                :=          2
        /// Details Machines Type        :=          G
        /// </param>
        /// <param name="dispenserCode">dispenser code number.</param>
        /// <returns></returns>
        static public MachineTypes ExtractTypeOfMachine(string productCode, short dispenserCode)
        {
            // The second character gives the count digit tested below, for example 4, 5, 8 or 0.
            short machineInformationType = Convert.ToInt16(productCode.Substring(1,1), CultureInfo.InvariantCulture);

            string machineTypeStr = productCode.Substring(0,1);

            if (Char.IsLetter(machineTypeStr, 0))
            {
                // Letters are mapped to their ASCII codes, the same way as in
                // WhatIsProtocolMachineType, so both methods must agree on every product code.
                machineTypeStr = System.Text.Encoding.ASCII.GetBytes(machineTypeStr)[0].ToString(CultureInfo.InvariantCulture);
            }

            ProtocolMachineTypes machineType  = (ProtocolMachineTypes)Convert.ToInt32(machineTypeStr, CultureInfo.InvariantCulture);

            // The fourth character is the detail code. "0" marks the plain variant, and any other
            // value selects the Freezer variant where one exists.
            string  machineDetailsInformationType = productCode.Substring(3,1);
            //Cuidado: pharmacy no DB me obriga a informar um valor para o códgio do mecanismo, entao eu informati a letra 'B' e 'E';
            if (machineDetailsInformationType == "B" || machineDetailsInformationType == "E")
            {
                // Per the note above, "B" and "E" count as the plain "0" detail. A change here
                // moves codes between plain and Freezer types.
                machineDetailsInformationType = "0";
            }
 
            MachineSerie machineSerie = GetMachineSerie(productCode);

            switch (machineSerie)
            {
                // Only ZenderixLine is matched under Flute. Every other protocol type breaks out and
                // falls through to the final Unknown.
                case  MachineSerie.Flute:

                    switch (machineType)
                    {
                        case ProtocolMachineTypes.ZenderixLine :
                            
                            if (machineInformationType == 4 && machineDetailsInformationType == "G")
                            {
                                return MachineTypes.Flute;
                            }

                            return MachineTypes.Unknown;

                    }
                    break;

                case  MachineSerie.Elite:

                // Elite and Classic share one branch. Types that accept only one of the two series
                // check it again inside the branch.
                case  MachineSerie.Classic:

                    switch (machineType)
                    {
                        case ProtocolMachineTypes.NorthPole :
                        case ProtocolMachineTypes.NorthPoleLight :
                            if (machineInformationType == 4 && machineDetailsInformationType == "G")
                            {
                                return MachineTypes.NorthPole;
                            }

                            return MachineTypes.Unknown;

                        case ProtocolMachineTypes.ZenderixLine :

                            if (machineInformationType == 4 && machineDetailsInformationType == "0")
                            {
                                return MachineTypes.ZenderixLine4;
                            }

                            if (machineInformationType == 4 && machineDetailsInformationType != "0")
                            {
                                return MachineTypes.ZenderixLine4Freezer;
                            }

                            if (machineInformationType == 8 && machineDetailsInformationType == "0")
                            {
                                return MachineTypes.ZenderixLine8;
                            }

                            if (machineInformationType == 8 && machineDetailsInformationType != "0")
                            {
                                return MachineTypes.ZenderixLine8Freezer;
                            }

                            return MachineTypes.Unknown;

                        case ProtocolMachineTypes.ZenderixModule:

                            // The series is recalculated here and below, which gives the same
                            // value as machineSerie. ZenderixModule accepts counts 5 and 8 on Classic
                            // but only plain 8 on Elite.
                            if (GetMachineSerie(productCode) == MachineSerie.Classic)
                            {

                                if (machineInformationType == 5 && machineDetailsInformationType == "0")
                                {
                                    return MachineTypes.ZenderixModule5;
                                }

                                if (machineInformationType == 5 && machineDetailsInformationType != "0")
                                {
                                    return MachineTypes.ZenderixModule5Freezer;
                                }

                                if (machineInformationType == 8 && machineDetailsInformationType == "0")
                                {
                                    return MachineTypes.ZenderixModule8;
                                }

                                if (machineInformationType == 8 && machineDetailsInformationType != "0")
                                {
                                    return MachineTypes.ZenderixModule8Freezer;
                                }
                            }

                            if (GetMachineSerie(productCode) == MachineSerie.Elite)
                            {
                                if (machineInformationType == 8 && machineDetailsInformationType == "0")
                                {
                                    return MachineTypes.ZenderixModule8;
                                }
                            }

                            return MachineTypes.Unknown;

                        case ProtocolMachineTypes.ZenderixRound:

                            if (machineInformationType == 0 && machineDetailsInformationType == "0")
                            {
                                // For the paired ZenderixRound, ZenderixRoundHC, ZenderixKiosk and Elite ZenderixMove
                                // types, an even dispenser number selects A and an odd one selects
                                // B. For example, 3 gives B. A negative odd number also gives B,
                                // because -3 % 2 is -1, which is not 0.
                                if (dispenserCode % 2 == 0)
                                {
                                    return MachineTypes.ZenderixRound8A;
                                }
                                else
                                {
                                    return MachineTypes.ZenderixRound8B;
                                }
                            }

                            if (machineInformationType == 0 && machineDetailsInformationType != "0")
                            {
                                if (dispenserCode % 2 == 0)
                                {
                                    return MachineTypes.ZenderixRound8AFreezer;
                                }
                                else
                                {
                                    return MachineTypes.ZenderixRound8BFreezer;
                                }
                            }

                            return MachineTypes.Unknown;

                        case ProtocolMachineTypes.ZenderixRoundHC:

                            if (machineInformationType == 0 && machineDetailsInformationType == "0")
                            {
                                if (dispenserCode % 2 == 0)
                                {
                                    return MachineTypes.ZenderixRoundHCA;
                                }
                                else
                                {
                                    return MachineTypes.ZenderixRoundHCB;
                                }
                            }

                            return MachineTypes.Unknown;

                        case ProtocolMachineTypes.ZenderixKiosk:

                            // ZenderixKiosk ignores the detail code, so Freezer codes also map to
                            // ZenderixKiosk8A or ZenderixKiosk8B.
                            if (machineInformationType == 0)
                            {
                                if (dispenserCode % 2 == 0)
                                {
                                    return MachineTypes.ZenderixKiosk8A;
                                }
                                else
                                {
                                    return MachineTypes.ZenderixKiosk8B;
                                }
                            }

                            return MachineTypes.Unknown;

                        case ProtocolMachineTypes.ZenderixFive:

                            // ZenderixFive and ZenderixPoint check only the count digit 5 and ignore the
                            // detail code.
                            if (machineInformationType == 5)
                            {
                                return MachineTypes.ZenderixFive;
                            }

                            return MachineTypes.Unknown;

                        case ProtocolMachineTypes.ZenderixPoint:

                            if (machineInformationType == 5)
                            {
                                return MachineTypes.ZenderixPoint5;
                            }

                            return MachineTypes.Unknown;

                        case ProtocolMachineTypes.ZenderixMove:

                        case ProtocolMachineTypes.ZenderixMoveLight:

                            // On Classic, only the plain 8 is accepted and it has no A/B split. On
                            // Elite, the same 8 code is split into the 4A/4B variants by the
                            // parity of the dispenser number.
                            if (GetMachineSerie(productCode) == MachineSerie.Classic)
                            {

                                if (machineInformationType == 8 && machineDetailsInformationType == "0")
                                {
                                    return MachineTypes.ZenderixMove8;
                                }

                                return MachineTypes.Unknown;

                            }

                            if (GetMachineSerie(productCode) == MachineSerie.Elite)
                            {
                                if (machineInformationType == 8 && machineDetailsInformationType == "0")
                                {
                                    if( dispenserCode %2 == 0)
                                    {
                                        return MachineTypes.ZenderixMove4A;
                                    }
                                    else
                                    {
                                        return MachineTypes.ZenderixMove4B;
                                    }
                                }

                                if (machineInformationType == 8 && machineDetailsInformationType != "0")
                                {
                                    if(dispenserCode %2 == 0)
                                    {
                                        return MachineTypes.ZenderixMove4AFreezer;
                                    }
                                    else
                                    {
                                        return MachineTypes.ZenderixMove4BFreezer;
                                    }
                                }

                                return MachineTypes.Unknown;
                                
                            }

                            return MachineTypes.Unknown;
                    }

                    break;
            }

            return MachineTypes.Unknown;

        }

    }
}
