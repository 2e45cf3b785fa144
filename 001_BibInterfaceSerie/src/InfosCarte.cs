/*
 * Board snapshot built by CarteSerie.Infos: eight relay flags and the two analogue bytes last
 * received.
 */
using System;


namespace BibInterfaceSerie
{
    public struct InfosCarte
    {
        /// <summary>
        /// Relais1 reflects bit 0 of the relay state byte; Relais8 reflects bit 7.
        /// </summary>
        public Boolean Relais1;
        public Boolean Relais2;
        public Boolean Relais3;
        public Boolean Relais4;
        public Boolean Relais5;
        public Boolean Relais6;
        public Boolean Relais7;
        public Boolean Relais8;
        public int ValeurAnalogique1;
        public int ValeurAnalogique2;
    }
}
