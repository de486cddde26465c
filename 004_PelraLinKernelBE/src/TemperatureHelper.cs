/*
 * Converts whole-degree temperatures between Celsius and Fahrenheit by looking them up in two
 * fixed tables rather than by computing a formula. The static constructor fills both dictionaries
 * once, before any member of the class is first used. After that the two public conversion methods
 * only read from them. Each method reads its own table under a lock on that table and throws for
 * any degree the table does not hold, so callers must keep inputs inside the table ranges.
 */
using System;
using System.Collections.Generic;

namespace PelraLin.Kernel.BE 
{
    /// <summary>
    /// Holds only static state and static members, so every caller shares the same two tables.
    /// </summary>
    public class TemperatureHelper 
    {
        /// <summary>
        /// Public one-letter unit codes. No code in this class reads them, so they only matter to
        /// callers that store or compare a unit choice.
        /// </summary>
        public const string UnitCelsius    ="C";
        public const string UnitFahrenheit = "F";

        /// <summary>
        /// Celsius-to-Fahrenheit table. Its 121 distinct keys cover every integer from -60 to 60,
        /// with 0 mapping to 32 and 60 to 140.
        /// </summary>
        private static Dictionary<int, int> _mapCelsiusFahrenheit;
        /// <summary>
        /// Fahrenheit-to-Celsius table. Its 217 distinct keys cover every integer from -76 to 140.
        /// This is the same span as the Celsius table's values, so any Fahrenheit result from
        /// Celsius2Fahrenheit is also a valid key here.
        /// </summary>
        private static Dictionary<int, int> _mapFahrenheitCelsius;

        /// <summary>
        /// Dictionary.Add throws ArgumentException on a repeated key. A duplicated line here would
        /// make the type initializer fail, and every later use of TemperatureHelper would then
        /// throw TypeInitializationException. New entries must therefore use keys not already
        /// present.
        /// </summary>
        static TemperatureHelper()
        {
            // x,y
            // where X is degree in Celsius and Y is degree in Fahrenheit
            _mapCelsiusFahrenheit = new Dictionary<int, int>();
            // Values are the conversion rounded to a whole degree. For example, -59 °C is -74.2
            // °F, stored as -74, and 37 °C is 98.6 °F, stored as 99. Because of this rounding,
            // some consecutive Fahrenheit values differ by 1 and others by 2, as from -58 to -57
            // (which give -72 and -71).
            _mapCelsiusFahrenheit.Add(-60, -76 );
            _mapCelsiusFahrenheit.Add(-59 , -74);
            _mapCelsiusFahrenheit.Add(-58 , -72);
            _mapCelsiusFahrenheit.Add(-57 , -71);
            _mapCelsiusFahrenheit.Add(-56 ,  -69);
            _mapCelsiusFahrenheit.Add(-55 ,  -67);
            _mapCelsiusFahrenheit.Add(-54 , -65 );
            _mapCelsiusFahrenheit.Add(-53 ,  -63);
            _mapCelsiusFahrenheit.Add(-52 , -62 );
            _mapCelsiusFahrenheit.Add(-51 ,  -60);
            _mapCelsiusFahrenheit.Add(-50 ,  -58);
            _mapCelsiusFahrenheit.Add(-49 ,  -56);
            _mapCelsiusFahrenheit.Add(-48 , -54 );
            _mapCelsiusFahrenheit.Add(-47 ,  -53);
            _mapCelsiusFahrenheit.Add(-46 ,  -51);
            _mapCelsiusFahrenheit.Add(-45 ,  -49);
            _mapCelsiusFahrenheit.Add(-44 ,  -47);
            _mapCelsiusFahrenheit.Add(-43 ,  -45);
            _mapCelsiusFahrenheit.Add(-42 ,  -44);
            _mapCelsiusFahrenheit.Add(-41 ,  -42);
            _mapCelsiusFahrenheit.Add(-40 , -40 );
            _mapCelsiusFahrenheit.Add(-39 , -38 );
            _mapCelsiusFahrenheit.Add(-38 , -36 );
            _mapCelsiusFahrenheit.Add(-37 , -35 );
            _mapCelsiusFahrenheit.Add(-36 , -33 );
            _mapCelsiusFahrenheit.Add(-35 ,  -31);
            _mapCelsiusFahrenheit.Add(-34 , -29 );
            _mapCelsiusFahrenheit.Add(-33 ,  -27);
            _mapCelsiusFahrenheit.Add(-32 , -26 );
            _mapCelsiusFahrenheit.Add(-31 ,  -24);
            _mapCelsiusFahrenheit.Add(-30 ,  -22);
            _mapCelsiusFahrenheit.Add(-29 ,  -20);
            _mapCelsiusFahrenheit.Add(-28 , -18 );
            _mapCelsiusFahrenheit.Add(-27 ,  -17);
            _mapCelsiusFahrenheit.Add(-26 ,  -15);
            _mapCelsiusFahrenheit.Add(-25 ,  -13);
            _mapCelsiusFahrenheit.Add(-24 ,  -11);
            _mapCelsiusFahrenheit.Add(-23 ,  -9);
            _mapCelsiusFahrenheit.Add(-22 ,  -8);
            _mapCelsiusFahrenheit.Add(-21 ,  -6);
            _mapCelsiusFahrenheit.Add(-20 , -4 );
            _mapCelsiusFahrenheit.Add(-19 ,  -2);
            _mapCelsiusFahrenheit.Add(-18 , 0 );
            _mapCelsiusFahrenheit.Add(-17 ,  1);
            _mapCelsiusFahrenheit.Add(-16 ,  3);
            _mapCelsiusFahrenheit.Add(-15 ,   5);
            _mapCelsiusFahrenheit.Add(-14 ,  7);
            _mapCelsiusFahrenheit.Add(-13 ,   9);
            _mapCelsiusFahrenheit.Add(-12 , 10 );
            _mapCelsiusFahrenheit.Add(-11 ,  12);
            _mapCelsiusFahrenheit.Add(-10 ,  14);
            _mapCelsiusFahrenheit.Add(-9 ,  16);
            _mapCelsiusFahrenheit.Add(-8 ,  18);
            _mapCelsiusFahrenheit.Add(-7 ,  19);
            _mapCelsiusFahrenheit.Add(-6 ,  21);
            _mapCelsiusFahrenheit.Add(-5 , 23 );
            _mapCelsiusFahrenheit.Add(-4 ,  25);
            _mapCelsiusFahrenheit.Add(-3 ,  27);
            _mapCelsiusFahrenheit.Add(-2 ,  28);
            _mapCelsiusFahrenheit.Add(-1 , 30 );
            _mapCelsiusFahrenheit.Add(0 , 32 );
            _mapCelsiusFahrenheit.Add(1 ,  34);
            _mapCelsiusFahrenheit.Add(2 ,  36);
            _mapCelsiusFahrenheit.Add(3 ,  37);
            _mapCelsiusFahrenheit.Add(4 ,   39);
            _mapCelsiusFahrenheit.Add(5 ,  41);
            _mapCelsiusFahrenheit.Add(6 ,  43);
            _mapCelsiusFahrenheit.Add(7 ,  45);
            _mapCelsiusFahrenheit.Add(8 ,  46);
            _mapCelsiusFahrenheit.Add(9 ,  48);
            _mapCelsiusFahrenheit.Add(10 ,  50);
            _mapCelsiusFahrenheit.Add(11 ,  52);
            _mapCelsiusFahrenheit.Add(12 ,  54);
            _mapCelsiusFahrenheit.Add(13 ,  55);
            _mapCelsiusFahrenheit.Add(14 ,   57);
            _mapCelsiusFahrenheit.Add(15 ,   59);
            _mapCelsiusFahrenheit.Add(16 ,   61);
            _mapCelsiusFahrenheit.Add(17 ,  63);
            _mapCelsiusFahrenheit.Add(18 ,  64);
            _mapCelsiusFahrenheit.Add(19 ,   66);
            _mapCelsiusFahrenheit.Add(20 ,  68);
            _mapCelsiusFahrenheit.Add(21 ,   70);
            _mapCelsiusFahrenheit.Add(22 ,  72);
            _mapCelsiusFahrenheit.Add(23 ,  73);
            _mapCelsiusFahrenheit.Add(24 ,   75);
            _mapCelsiusFahrenheit.Add(25 ,   77);
            _mapCelsiusFahrenheit.Add(26 ,   79);
            _mapCelsiusFahrenheit.Add(27 ,  81);
            _mapCelsiusFahrenheit.Add(28 ,  82);
            _mapCelsiusFahrenheit.Add(29 ,   84);
            _mapCelsiusFahrenheit.Add(30 ,  86);
            _mapCelsiusFahrenheit.Add(31 ,   88);
            _mapCelsiusFahrenheit.Add(32 ,  90);
            _mapCelsiusFahrenheit.Add(33 ,  91);
            _mapCelsiusFahrenheit.Add(34 ,   93);
            _mapCelsiusFahrenheit.Add(35 ,   95);
            _mapCelsiusFahrenheit.Add(36 ,   97);
            _mapCelsiusFahrenheit.Add(37 ,  99);
            _mapCelsiusFahrenheit.Add(38 ,  100);
            _mapCelsiusFahrenheit.Add(39 ,   102);
            _mapCelsiusFahrenheit.Add(40 ,  104);
            _mapCelsiusFahrenheit.Add(41 ,   106);
            _mapCelsiusFahrenheit.Add(42 ,  108);
            _mapCelsiusFahrenheit.Add(43 ,  109);
            _mapCelsiusFahrenheit.Add(44 ,   111);
            _mapCelsiusFahrenheit.Add(45 ,  113);
            _mapCelsiusFahrenheit.Add(46 ,   115);
            _mapCelsiusFahrenheit.Add(47 ,  117);
            _mapCelsiusFahrenheit.Add(48 ,  118);
            _mapCelsiusFahrenheit.Add(49 ,   120);
            _mapCelsiusFahrenheit.Add(50 ,  122);
            _mapCelsiusFahrenheit.Add(51 ,   124);
            _mapCelsiusFahrenheit.Add(52 ,  126);
            _mapCelsiusFahrenheit.Add(53 ,  127);
            _mapCelsiusFahrenheit.Add(54 ,   129);
            _mapCelsiusFahrenheit.Add(55 ,  131);
            _mapCelsiusFahrenheit.Add(56 ,   133);
            _mapCelsiusFahrenheit.Add(57 ,  135);
            _mapCelsiusFahrenheit.Add(58 ,  136);
            _mapCelsiusFahrenheit.Add(59 ,   138);
            _mapCelsiusFahrenheit.Add(60 ,  140);


            // The reverse table is built as its own rounded table, not by inverting the Celsius
            // one. This is because Fahrenheit has more whole degrees over the same span, so
            // several Fahrenheit keys share one Celsius value. For example, -75 and -74 both give
            // -59.
            _mapFahrenheitCelsius = new Dictionary<int, int>();
            // Because of that sharing, going Fahrenheit to Celsius and back does not always return
            // the start value. For example, 33 °F gives 1 °C, and 1 °C gives 34 °F.
            _mapFahrenheitCelsius.Add(-76 , -60);
            _mapFahrenheitCelsius.Add(-75 , -59);
            _mapFahrenheitCelsius.Add(-74 , -59);
            _mapFahrenheitCelsius.Add(-73 , -58);
            _mapFahrenheitCelsius.Add(-72 , -58);
            _mapFahrenheitCelsius.Add(-71 , -57);
            _mapFahrenheitCelsius.Add(-70 , -57);
            _mapFahrenheitCelsius.Add(-69 , -56);
            _mapFahrenheitCelsius.Add(-68 , -56);
            _mapFahrenheitCelsius.Add(-67 , -55);
            _mapFahrenheitCelsius.Add(-66 , -54);
            _mapFahrenheitCelsius.Add(-65 , -54);
            _mapFahrenheitCelsius.Add(-64 , -53);
            _mapFahrenheitCelsius.Add(-63 , -53);
            _mapFahrenheitCelsius.Add(-62 , -52);
            _mapFahrenheitCelsius.Add(-61 , -52);
            _mapFahrenheitCelsius.Add(-60 , -51);
            _mapFahrenheitCelsius.Add(-59 , -51);
            _mapFahrenheitCelsius.Add(-58 , -50);
            _mapFahrenheitCelsius.Add(-57, -49);
            _mapFahrenheitCelsius.Add(-56 ,  -49);
            _mapFahrenheitCelsius.Add(-55 , -48);
            _mapFahrenheitCelsius.Add(-54 ,  -48);
            _mapFahrenheitCelsius.Add(-53 ,  -47);
            _mapFahrenheitCelsius.Add(-52 , -47);
            _mapFahrenheitCelsius.Add(-51 , -46);
            _mapFahrenheitCelsius.Add(-50 , -46);
            _mapFahrenheitCelsius.Add(-49 ,  -45);
            _mapFahrenheitCelsius.Add(-48 , -44);
            _mapFahrenheitCelsius.Add(-47 ,  -44);
            _mapFahrenheitCelsius.Add(-46 , -43);
            _mapFahrenheitCelsius.Add(-45 , -43);
            _mapFahrenheitCelsius.Add(-44 , -42);
            _mapFahrenheitCelsius.Add(-43 ,  -42);
            _mapFahrenheitCelsius.Add(-42 ,  -41);
            _mapFahrenheitCelsius.Add(-41 ,  -41);
            _mapFahrenheitCelsius.Add(-40 , -40);
            _mapFahrenheitCelsius.Add(-39 , -39);
            _mapFahrenheitCelsius.Add(-38 , -39);
            _mapFahrenheitCelsius.Add(-37, -38);
            _mapFahrenheitCelsius.Add(-36 , -38);
            _mapFahrenheitCelsius.Add(-35 , -37);
            _mapFahrenheitCelsius.Add(-34 ,  -37);
            _mapFahrenheitCelsius.Add(-33 , -36);
            _mapFahrenheitCelsius.Add(-32 , -36);
            _mapFahrenheitCelsius.Add(-31 ,  -35);
            _mapFahrenheitCelsius.Add(-30 , -34);
            _mapFahrenheitCelsius.Add(-29 ,  -34);
            _mapFahrenheitCelsius.Add(-28 , -33);
            _mapFahrenheitCelsius.Add(-27 ,  -33);
            _mapFahrenheitCelsius.Add(-26 ,  -32);
            _mapFahrenheitCelsius.Add(-25 , -32);
            _mapFahrenheitCelsius.Add(-24 , -31);
            _mapFahrenheitCelsius.Add(-23 ,  -31);
            _mapFahrenheitCelsius.Add(-22 ,  -30);
            _mapFahrenheitCelsius.Add(-21 ,  -29);
            _mapFahrenheitCelsius.Add(-20 , -29);
            _mapFahrenheitCelsius.Add(-19 , -28);
            _mapFahrenheitCelsius.Add(-18 ,  -28);
            _mapFahrenheitCelsius.Add(-17 , -27);
            _mapFahrenheitCelsius.Add(-16 , -27);
            _mapFahrenheitCelsius.Add(-15, -26);
            _mapFahrenheitCelsius.Add(-14 , -26);
            _mapFahrenheitCelsius.Add(-13 , -25);
            _mapFahrenheitCelsius.Add(-12 , -24);
            _mapFahrenheitCelsius.Add(-11 , -24);
            _mapFahrenheitCelsius.Add(-10 , -23);
            _mapFahrenheitCelsius.Add(-9 , -23);
            _mapFahrenheitCelsius.Add(-8 ,  -22);
            _mapFahrenheitCelsius.Add(-7 ,  -22);
            _mapFahrenheitCelsius.Add(-6 ,  -21);
            _mapFahrenheitCelsius.Add(-5 ,  -21);
            _mapFahrenheitCelsius.Add(-4 , -20);
            _mapFahrenheitCelsius.Add(-3 , -19);
            _mapFahrenheitCelsius.Add(-2 ,  -19);
            _mapFahrenheitCelsius.Add(-1 , -18);
            _mapFahrenheitCelsius.Add(0 , -18);
            _mapFahrenheitCelsius.Add(1 , -17);
            _mapFahrenheitCelsius.Add(2 ,  -17);
            _mapFahrenheitCelsius.Add(3 ,  -16);
            _mapFahrenheitCelsius.Add(4 ,  -16);
            _mapFahrenheitCelsius.Add(5 ,  -15);
            _mapFahrenheitCelsius.Add(6 , -14);
            _mapFahrenheitCelsius.Add(7 , -14);
            _mapFahrenheitCelsius.Add(8 , -13);
            _mapFahrenheitCelsius.Add(9 ,  -13);
            _mapFahrenheitCelsius.Add(10 , -12);
            _mapFahrenheitCelsius.Add(11 ,  -12);
            _mapFahrenheitCelsius.Add(12 ,  -11);
            _mapFahrenheitCelsius.Add(13 ,  -11);
            _mapFahrenheitCelsius.Add(14 , -10);
            _mapFahrenheitCelsius.Add(15 ,  -9);
            _mapFahrenheitCelsius.Add(16 ,  -9);
            _mapFahrenheitCelsius.Add(17 ,  -8);
            _mapFahrenheitCelsius.Add(18 ,  -8);
            _mapFahrenheitCelsius.Add(19 , -7);
            _mapFahrenheitCelsius.Add(20 ,  -7);
            _mapFahrenheitCelsius.Add(21 ,  -6);
            _mapFahrenheitCelsius.Add(22 ,  -6);
            _mapFahrenheitCelsius.Add(23 ,  -5);
            _mapFahrenheitCelsius.Add(24 , -4);
            _mapFahrenheitCelsius.Add(25 , -4);
            _mapFahrenheitCelsius.Add(26 , -3);
            _mapFahrenheitCelsius.Add(27 ,  -3);
            _mapFahrenheitCelsius.Add(28 , -2);
            _mapFahrenheitCelsius.Add(29 ,  -2);
            _mapFahrenheitCelsius.Add(30 , -1);
            _mapFahrenheitCelsius.Add(31 , -1);
            // The freezing point maps exactly, 32 °F to 0 °C. Nearby values round to the nearest
            // degree: 33 °F is about 0.56 °C and is stored as 1, while 31 °F is about -0.56 °C and
            // is stored as -1.
            _mapFahrenheitCelsius.Add(32 , 0);
            _mapFahrenheitCelsius.Add(33 , 1);
            _mapFahrenheitCelsius.Add(34 , 1);
            _mapFahrenheitCelsius.Add(35 , 2);
            _mapFahrenheitCelsius.Add(36 , 2);
            _mapFahrenheitCelsius.Add(37 , 3);
            _mapFahrenheitCelsius.Add(38 , 3);
            _mapFahrenheitCelsius.Add(39 , 4);
            _mapFahrenheitCelsius.Add(40 , 4);
            _mapFahrenheitCelsius.Add(41 , 5);
            _mapFahrenheitCelsius.Add(42 , 6);
            _mapFahrenheitCelsius.Add(43 , 6);
            _mapFahrenheitCelsius.Add(44 , 7);
            _mapFahrenheitCelsius.Add(45 , 7);
            _mapFahrenheitCelsius.Add(46 , 8);
            _mapFahrenheitCelsius.Add(47 , 8);
            _mapFahrenheitCelsius.Add(48 , 9);
            _mapFahrenheitCelsius.Add(49 , 9);
            _mapFahrenheitCelsius.Add(50 , 10);
            _mapFahrenheitCelsius.Add(51, 11);
            _mapFahrenheitCelsius.Add(52 , 11);
            _mapFahrenheitCelsius.Add(53 , 12);
            _mapFahrenheitCelsius.Add(54 , 12);
            _mapFahrenheitCelsius.Add(55 , 13);
            _mapFahrenheitCelsius.Add(56 , 13);
            _mapFahrenheitCelsius.Add(57 , 14);
            _mapFahrenheitCelsius.Add(58, 14);
            _mapFahrenheitCelsius.Add(59 ,  15);
            _mapFahrenheitCelsius.Add(60 , 16);
            _mapFahrenheitCelsius.Add(61 ,  16);
            _mapFahrenheitCelsius.Add(62 , 17);
            _mapFahrenheitCelsius.Add(63 , 17);
            _mapFahrenheitCelsius.Add(64 , 18);
            _mapFahrenheitCelsius.Add(65 , 18);
            _mapFahrenheitCelsius.Add(66 , 19);
            _mapFahrenheitCelsius.Add(67 , 19);
            _mapFahrenheitCelsius.Add(68 , 20);
            _mapFahrenheitCelsius.Add(69, 21);
            _mapFahrenheitCelsius.Add(70, 21);
            _mapFahrenheitCelsius.Add(71 , 22);
            _mapFahrenheitCelsius.Add(72 , 22);
            _mapFahrenheitCelsius.Add(73 , 23);
            _mapFahrenheitCelsius.Add(74 , 23);
            _mapFahrenheitCelsius.Add(75 , 24);
            _mapFahrenheitCelsius.Add(76 , 24);
            _mapFahrenheitCelsius.Add(77 , 25);
            _mapFahrenheitCelsius.Add(78, 26);
            _mapFahrenheitCelsius.Add(79 ,  26);
            _mapFahrenheitCelsius.Add(80 , 27);
            _mapFahrenheitCelsius.Add(81 , 27);
            _mapFahrenheitCelsius.Add(82 , 28);
            _mapFahrenheitCelsius.Add(83 , 28);
            _mapFahrenheitCelsius.Add(84 , 29);
            _mapFahrenheitCelsius.Add(85 , 29);
            _mapFahrenheitCelsius.Add(86 , 30);
            _mapFahrenheitCelsius.Add(87, 31);
            _mapFahrenheitCelsius.Add(88 , 31);
            _mapFahrenheitCelsius.Add(89 , 32);
            _mapFahrenheitCelsius.Add(90 , 32);
            _mapFahrenheitCelsius.Add(91 , 33);
            _mapFahrenheitCelsius.Add(92 , 33);
            _mapFahrenheitCelsius.Add(93 , 34);
            _mapFahrenheitCelsius.Add(94 , 34);
            _mapFahrenheitCelsius.Add(95 , 35);
            _mapFahrenheitCelsius.Add(96, 36);
            _mapFahrenheitCelsius.Add(97 ,  36);
            _mapFahrenheitCelsius.Add(98 , 37);
            _mapFahrenheitCelsius.Add(99 , 37);
            _mapFahrenheitCelsius.Add(100 , 38);
            _mapFahrenheitCelsius.Add(101 , 38);
            _mapFahrenheitCelsius.Add(102 , 39);
            _mapFahrenheitCelsius.Add(103 , 39);
            _mapFahrenheitCelsius.Add(104 , 40);
            _mapFahrenheitCelsius.Add(105, 41);
            _mapFahrenheitCelsius.Add(106 ,  41);
            _mapFahrenheitCelsius.Add(107 , 42);
            _mapFahrenheitCelsius.Add(108 , 42);
            _mapFahrenheitCelsius.Add(109 , 43);
            _mapFahrenheitCelsius.Add(110 , 43);
            _mapFahrenheitCelsius.Add(111 , 44);
            _mapFahrenheitCelsius.Add(112 , 44);
            _mapFahrenheitCelsius.Add(113 , 45);
            _mapFahrenheitCelsius.Add(114, 46);
            _mapFahrenheitCelsius.Add(115 ,  46);
            _mapFahrenheitCelsius.Add(116 , 47);
            _mapFahrenheitCelsius.Add(117 , 47);
            _mapFahrenheitCelsius.Add(118 , 48);
            _mapFahrenheitCelsius.Add(119 , 48);
            _mapFahrenheitCelsius.Add(120 , 49);
            _mapFahrenheitCelsius.Add(121 , 49);
            _mapFahrenheitCelsius.Add(122 , 50);
            _mapFahrenheitCelsius.Add(123, 51);
            _mapFahrenheitCelsius.Add(124 , 51);
            _mapFahrenheitCelsius.Add(125 , 52);
            _mapFahrenheitCelsius.Add(126 , 52);
            _mapFahrenheitCelsius.Add(127 , 53);
            _mapFahrenheitCelsius.Add(128 , 53);
            _mapFahrenheitCelsius.Add(129 , 54);
            _mapFahrenheitCelsius.Add(130 , 54);
            _mapFahrenheitCelsius.Add(131 , 55);
            _mapFahrenheitCelsius.Add(132, 56);
            _mapFahrenheitCelsius.Add(133 ,  56);
            _mapFahrenheitCelsius.Add(134 , 57);
            _mapFahrenheitCelsius.Add(135 , 57);
            _mapFahrenheitCelsius.Add(136 , 58);
            _mapFahrenheitCelsius.Add(137 , 58);
            _mapFahrenheitCelsius.Add(138 , 59);
            _mapFahrenheitCelsius.Add(139 ,  59);
            _mapFahrenheitCelsius.Add(140 , 60);
            
        }

        /// <summary>
        /// Takes an already whole Celsius degree, so a fractional reading has to be rounded or
        /// truncated by the caller before the lookup. For example, 37 returns 99 and -40 returns
        /// -40.
        /// </summary>
        public static int Celsius2Fahrenheit(Int32 celsius)
        {           
            // The lock is taken on the dictionary object itself. Concurrent Celsius2Fahrenheit
            // calls run one at a time, but they do not block Fahrenheit2Celsius calls, which lock
            // the other table.
            lock (_mapCelsiusFahrenheit)         
            {

                // The dictionary indexer throws KeyNotFoundException for any value outside -60 to
                // 60, for example 61 or -61. Nothing is clamped and no default is returned, so
                // range checks belong to the caller or to a surrounding try block.
                return _mapCelsiusFahrenheit[celsius];

            }
        }

        /// <summary>
        /// Mirror of Celsius2Fahrenheit for the other direction. For example, 0 returns -18,
        /// because 0 °F is about -17.8 °C, and 100 returns 38.
        /// </summary>
        public static int Fahrenheit2Celsius(Int32 fahrenheit)
        {
            // Locks only the Fahrenheit table, so it runs independently of the
            // Celsius-to-Fahrenheit lookup.
            lock (_mapFahrenheitCelsius)
            {

                // Throws KeyNotFoundException for any value outside -76 to 140. For example, 141
                // or -77 both fail even though they are ordinary temperatures.
                return _mapFahrenheitCelsius[fahrenheit];

            }
        }

    }
}
