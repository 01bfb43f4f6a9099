/*
 * Builds a fixed catalogue of panels once, in the constructor, and then answers two read-only
 * queries about it. A panel is a list of casilla objects, each made from three integer literals,
 * and panels are grouped into five lists stored under the keys 0 to 4. No data is read from
 * outside: every value is written in the code below, so adding or changing a panel means editing
 * the constructor. Callers must pass a key that was stored, and a position below the count
 * numeroPaneles returns for that key. If building throws, the exception text is shown in a message
 * box and only the tiers stored before the failure remain.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace com.savour.games
{
    /// <summary>
    /// The dictionary below is the class's only state. Within this class, only the constructor
    /// writes to it, and no member adds or removes panels afterwards. Both public methods index
    /// straight into the dictionary and do no range checks of their own, so bad arguments surface
    /// as exceptions from the Dictionary and List indexers.
    /// </summary>
    public class panelesConexion
    {
        /// <summary>
        /// Maps a tier key to the ordered list of panels for that tier. A panel's position inside
        /// the inner list is the number a caller passes to devolverPanel. After a complete
        /// construction the keys are 0 to 4, matching the five constants below; keys 0 to 3 hold 36
        /// panels each and key 4 holds 18. The field has no access modifier, so it is private. It
        /// is never reassigned, but the panel lists inside it are handed to callers directly by
        /// devolverPanel.
        /// </summary>
        Dictionary<int, List<List<casilla>>> panelesConexiones = new Dictionary<int, List<List<casilla>>>();
        /// <summary>
        /// Key 0. It holds 36 panels of six entries each, with third values 1 to 3, first values
        /// from 0 to 5 and second values from 0 to 3. These constants are private and only the
        /// constructor uses them. Callers outside therefore pass the raw integers 0 to 4, so
        /// changing a constant's value here changes which integer a caller must use to reach that
        /// tier.
        /// </summary>
        private const int _DIFPRINCIPIANTE = 0;
        /// <summary>
        /// Key 1. It holds 36 panels of six, eight or ten entries, with third values up to 5, first
        /// values 0 to 6 and second values 0 to 4.
        /// </summary>
        private const int _DIFPENSADOR = 1;
        /// <summary>
        /// Key 2. It holds 36 panels of six, eight or ten entries, with third values up to 5, first
        /// values 0 to 7 and second values 0 to 5.
        /// </summary>
        private const int _DIFCEREBRO = 2;
        /// <summary>
        /// Key 3. It holds 36 panels of eight, ten or twelve entries, with third values up to 6,
        /// first values 0 to 8 and second values 0 to 6.
        /// </summary>
        private const int _DIFMAESTRO = 3;
        /// <summary>
        /// Key 4, the largest key stored. It holds 18 panels of ten, twelve or fourteen entries,
        /// with third values up to 7, first values 0 to 10 and second values 0 to 7. Any key above
        /// 4 or below 0 makes both public methods throw.
        /// </summary>
        private const int _DIFGENIO = 4;

        /// <summary>
        /// Fills the dictionary tier by tier in key order, 0 to 4. Two locals are reused
        /// throughout: one gathers the panels of the current tier and one gathers the entries of
        /// the current panel. A panel is appended to the tier list right after its last Add, and a
        /// tier list is stored in the dictionary right after its last panel. Everything runs inside
        /// one try block. If any step throws, the catch shows the exception text in a MessageBox
        /// and the constructor returns normally, so later lookups of the unstored keys throw
        /// KeyNotFoundException.
        /// </summary>
        public panelesConexion()
        {
            // Gathers the panels of the tier being built and serves all five tiers under the same
            // name. Each time a tier is stored, the variable is pointed at a new list rather than
            // cleared. This matters because the dictionary keeps a reference to the very list that
            // was filled, so clearing it would empty the stored tier.
            List<List<casilla>> listaDificultadPrincipiante = new List<List<casilla>>();
            // Gathers the entries of the panel being built. After each panel is appended, the
            // variable gets a new list. If the same instance were reused, every stored panel would
            // alias one list, and the entries of the last panel built would appear at every
            // position of every tier.
            List<casilla> panelPrincipiante = new List<casilla>();

            //create Puzzle 1
            try
            {
                // Panel 0 of key 0, returned by devolverPanel(0, 0). Its six third values run 1,
                // 2, 3, 1, 2, 3, so each value occurs twice; the same pairing holds in every panel
                // traced in these comments. The first two values span (0, 0) to (5, 3), the two
                // ends of the ranges this tier uses. Value 1 sits on (0, 0) and (3, 2), value 2 on
                // (2, 1) and (4, 3), and value 3 on (2, 2) and (5, 3).
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(4, 3, 2));
                panelPrincipiante.Add(new casilla(5, 3, 3));


                // Appends the finished panel by reference, so the tier list now holds this exact
                // List object at position 0. Any Add made through panelPrincipiante before it is
                // reassigned would also show up in the stored panel.
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                // The reassignment here, not the Clear call below it, is what keeps panels apart.
                // The tier list keeps the old object, and this line gives the next panel its own
                // empty list. Removing it and keeping only Clear would wipe the panel just stored.
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 1 of key 0. Tracing the third values gives the pairs (0, 0) with (3, 1)
                // for value 1, (1, 1) with (4, 3) for value 2, and (4, 1) with (0, 3) for value 3.
                // The six Add calls must stay between the reset above and the append below,
                // because the tier keeps whatever the list holds at the moment of the append.
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(4, 3, 2));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                // The stored position of a panel is set only by the order of these appends.
                // Inserting a new panel above this line would shift this one to position 2 and
                // move every later panel of key 0 up by one, changing what existing
                // devolverPanel(0, n) calls return.
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 2 of key 0. Its third values arrive as 1, 2, 3, 3, 1, 2, so entries with
                // equal values are not adjacent. Here value 1 joins (4, 0) with (2, 2), value 2
                // joins (2, 1) with (5, 3), and value 3 joins (4, 1) with (0, 2). Code that
                // consumes a panel has to match values itself rather than rely on the order of the
                // list.
                panelPrincipiante.Add(new casilla(4, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(0, 2, 3));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();
                

                panelPrincipiante.Clear();

                // Panel 3 of key 0. Four of its six entries share second value 2, with first
                // values 1, 2, 3 and 5, so second values can repeat heavily within a panel. The
                // pairs are (0, 0) with (3, 2) for value 1, (1, 2) with (5, 2) for value 2, and
                // (2, 2) with (5, 3) for value 3.
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 2));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(4, 0, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 2));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 2));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 1));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 8 of key 0. It begins at (4, 0), which shows that a panel's first entry is
                // simply its first Add, not a fixed origin. Three entries share second value 1,
                // with first values 1, 2 and 4 carrying third values 2, 1 and 3. Their partners
                // are (5, 3) for value 2, (4, 0) for value 1 and (0, 3) for value 3.
                panelPrincipiante.Add(new casilla(4, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(2, 0, 2));
                panelPrincipiante.Add(new casilla(4, 1, 1));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 10 of key 0. First value 1 appears with second values 1, 2 and 3, and
                // first value 4 with second values 0 and 1. Only the pair of the first two values
                // tells entries apart here, not either value alone. Value 1 sits on (4, 0) and (1,
                // 3), value 2 on (1, 1) and (4, 1), and value 3 on (3, 1) and (1, 2).
                panelPrincipiante.Add(new casilla(4, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(1, 3, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(2, 3, 2));
                panelPrincipiante.Add(new casilla(4, 3, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 12 of key 0. Its first entry, (5, 0), uses the largest first value in this
                // tier, and its partner for value 1 is (2, 2). The other pairs are (4, 1) with (0,
                // 2) for value 2, and (4, 2) with (0, 3) for value 3.
                panelPrincipiante.Add(new casilla(5, 0, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(0, 2, 2));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(4, 2, 3));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(5, 0, 1));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(3, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 16 of key 0. It uses only second values 1 and 2, never 0 or 3, so a panel
                // need not touch every part of its tier's range. Its pairs are (0, 1) with (2, 2)
                // for value 1, (2, 1) with (4, 2) for value 2, and (1, 2) with (3, 2) for value 3.
                panelPrincipiante.Add(new casilla(0, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(3, 2, 3));
                panelPrincipiante.Add(new casilla(4, 2, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 2, 3));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                panelPrincipiante.Add(new casilla(3, 3, 2));
                panelPrincipiante.Add(new casilla(4, 3, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(0, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(0, 2, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 20 of key 0. Value 1 spans (5, 0) and (1, 3), which are opposite ends of
                // both ranges. Value 2 sits on (1, 1) and (4, 2), and value 3 on (2, 1) and (2,
                // 3), which share the first value 2.
                panelPrincipiante.Add(new casilla(5, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(4, 2, 2));
                panelPrincipiante.Add(new casilla(1, 3, 1));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                panelPrincipiante.Add(new casilla(1, 3, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 23 of key 0. It starts at (1, 1) and has no entry with second value 0.
                // Three of its six entries sit on second value 1, with first values 1, 2 and 5
                // carrying values 1, 2 and 3. Their partners are (3, 2), (5, 3) and (4, 3).
                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(4, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(5, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(4, 2, 3));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 27 of key 0. Both ends of second value 0 are used, (0, 0) carrying 1 and
                // (5, 0) carrying 2. The partners are (4, 2) for value 1 and (2, 1) for value 2,
                // while value 3 joins (1, 1) with (5, 3).
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 3));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(3, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                panelPrincipiante.Add(new casilla(4, 3, 2));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(1, 0, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 1));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(3, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(4, 0, 2));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(3, 2, 3));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 32 of key 0. Value 1 joins (5, 0) with (2, 2), value 2 joins (4, 1) with
                // (0, 3), and value 3 joins (4, 2) with (1, 3). Second value 3 carries two
                // different values here, 2 and 3.
                panelPrincipiante.Add(new casilla(5, 0, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(4, 2, 3));
                panelPrincipiante.Add(new casilla(0, 3, 2));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 1, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(0, 2, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 2, 3));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                panelPrincipiante.Add(new casilla(4, 3, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 35, the last of key 0, so numeroPaneles(0) returns 36 and devolverPanel(0,
                // 35) is the highest valid call for this tier. No entry has second value 3. The
                // pairs are (5, 0) with (1, 1) for value 1, (3, 1) with (0, 2) for value 2, and
                // (5, 1) with (1, 2) for value 3.
                panelPrincipiante.Add(new casilla(5, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(0, 2, 2));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                // The last panel of a tier is appended with no reset right after it. The reset
                // comes further down, together with the switch to the next tier, and still happens
                // before any Add for the new tier.
                listaDificultadPrincipiante.Add(panelPrincipiante);

                // Stores the finished tier under key 0. Dictionary.Add throws ArgumentException if
                // the key is already present, so each constant can be stored only once. A throw
                // here would jump to the catch and leave keys 1 to 4 unstored. The dictionary
                // keeps this list object, which is why the variable gets a new list below instead
                // of being cleared.
                panelesConexiones.Add(_DIFPRINCIPIANTE, listaDificultadPrincipiante);
                listaDificultadPrincipiante = null;

                // From here on the same variable gathers the panels of key 1. The list just stored
                // under key 0 is no longer reachable through this variable and keeps its 36
                // panels.
                listaDificultadPrincipiante = new List<List<casilla>>();
                listaDificultadPrincipiante.Clear();
                panelPrincipiante = null;
                // Until this line, panelPrincipiante still referred to panel 35 of key 0, which is
                // now inside the dictionary. Pointing it at a new list keeps the first Add of key
                // 1 from landing in that stored panel.
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 0 of key 1, returned by devolverPanel(1, 0). It has eight entries and four
                // third values, each used twice: 1 on (6, 0) and (4, 3), 2 on (0, 1) and (5, 3), 3
                // on (3, 2) and (1, 3), and 4 on (4, 2) and (3, 3). Its first value 6 already
                // exceeds the range of key 0.
                panelPrincipiante.Add(new casilla(6, 0, 1));
                panelPrincipiante.Add(new casilla(0, 1, 2));
                panelPrincipiante.Add(new casilla(3, 2, 3));
                panelPrincipiante.Add(new casilla(4, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(3, 3, 4));
                panelPrincipiante.Add(new casilla(4, 3, 1));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 1 of key 1. It uses second value 4, one step past the range of key 0. The
                // entries (0, 4) and (3, 4) carry values 4 and 1, and their partners are (4, 3)
                // and (3, 0). The remaining pairs are (1, 1) with (5, 3) for value 2, and (5, 1)
                // with (1, 3) for value 3.
                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(4, 3, 4));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                panelPrincipiante.Add(new casilla(0, 4, 4));
                panelPrincipiante.Add(new casilla(3, 4, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(6, 0, 1));
                panelPrincipiante.Add(new casilla(0, 1, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                panelPrincipiante.Add(new casilla(4, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 3 of key 1, the first panel with ten entries and a fifth third value.
                // Value 5 sits on (3, 3) and (0, 4), and value 1 on (3, 0) and (6, 1). Panel sizes
                // vary within one key, so any caller that needs the number of entries must read
                // Count from the returned list.
                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(6, 1, 1));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(3, 3, 5));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                panelPrincipiante.Add(new casilla(0, 4, 5));
                panelPrincipiante.Add(new casilla(3, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(6, 0, 3));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(5, 3, 1));
                panelPrincipiante.Add(new casilla(3, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(6, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 4));
                panelPrincipiante.Add(new casilla(5, 2, 1));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(3, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(3, 3, 2));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                panelPrincipiante.Add(new casilla(4, 3, 2));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(6, 0, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(3, 2, 2));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(3, 4, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 9 of key 1, with eight entries. Value 1 joins (2, 0) with (3, 3), value 2
                // joins (4, 0) with (5, 3), value 3 joins (5, 2) with (1, 3), and value 4 joins
                // (2, 3) with (6, 4). Three of its entries share second value 3.
                panelPrincipiante.Add(new casilla(2, 0, 1));
                panelPrincipiante.Add(new casilla(4, 0, 2));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(3, 3, 1));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                panelPrincipiante.Add(new casilla(6, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 10 of key 1, with ten entries. Four of them share second value 0, with
                // first values 0, 1, 2 and 6. Value 1 joins (0, 0) with (1, 4), the two entries
                // farthest apart in second value. Value 5 joins (3, 1) with (5, 3).
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(1, 0, 2));
                panelPrincipiante.Add(new casilla(2, 0, 3));
                panelPrincipiante.Add(new casilla(6, 0, 4));
                panelPrincipiante.Add(new casilla(3, 1, 5));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(4, 3, 2));
                panelPrincipiante.Add(new casilla(5, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(4, 0, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(0, 4, 3));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();
                
                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(6, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 2));
                panelPrincipiante.Add(new casilla(0, 3, 4));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 13 of key 1. The five entries with first values 1 to 5 on second value 1
                // carry the values 1, 2, 3, 4 and 2. The remaining partners are (3, 2) for value
                // 1, (1, 3) for value 4 and (6, 4) for value 3.
                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 4));
                panelPrincipiante.Add(new casilla(5, 1, 2));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();
                
                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(3, 1, 4));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(2, 3, 2));
                panelPrincipiante.Add(new casilla(3, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 1));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 4));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                panelPrincipiante.Add(new casilla(0, 4, 4));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(4, 2, 2));
                panelPrincipiante.Add(new casilla(3, 3, 1));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                panelPrincipiante.Add(new casilla(5, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(2, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 4));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(6, 3, 2));
                panelPrincipiante.Add(new casilla(0, 4, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(4, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(4, 2, 4));
                panelPrincipiante.Add(new casilla(0, 3, 2));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(5, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 19 of key 1, with ten entries. Value 5 joins (0, 4) and (6, 4), the two
                // ends of the first-value range on the same second value. Value 1 joins (0, 0)
                // with (1, 2), and value 4 joins (5, 2) with (2, 4).
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(0, 3, 2));
                panelPrincipiante.Add(new casilla(4, 3, 3));
                panelPrincipiante.Add(new casilla(0, 4, 5));
                panelPrincipiante.Add(new casilla(2, 4, 4));
                panelPrincipiante.Add(new casilla(6, 4, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(2, 0, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(3, 3, 1));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(3, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(4, 2, 4));
                panelPrincipiante.Add(new casilla(0, 3, 4));
                panelPrincipiante.Add(new casilla(1, 3, 1));
                panelPrincipiante.Add(new casilla(3, 3, 2));
                panelPrincipiante.Add(new casilla(4, 3, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(4, 0, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 2));
                panelPrincipiante.Add(new casilla(4, 2, 4));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(4, 3, 1));
                panelPrincipiante.Add(new casilla(0, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(5, 1, 2));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(3, 3, 1));
                panelPrincipiante.Add(new casilla(6, 3, 3));
                panelPrincipiante.Add(new casilla(0, 4, 4));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(6, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 1));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 25 of key 1. It has only six entries and third values 1 to 3, as small as
                // a key 0 panel, and its first values stay within 1 to 5. Panels are not ordered
                // by size within a key, so a larger position does not mean a larger panel.
                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(4, 0, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(1, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(6, 0, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 4));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                panelPrincipiante.Add(new casilla(6, 3, 1));
                panelPrincipiante.Add(new casilla(0, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 4));
                panelPrincipiante.Add(new casilla(4, 2, 2));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(0, 4, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(1, 2, 1));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(6, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(3, 3, 2));
                panelPrincipiante.Add(new casilla(3, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(4, 2, 2));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(3, 4, 1));
                panelPrincipiante.Add(new casilla(4, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(2, 0, 1));
                panelPrincipiante.Add(new casilla(4, 0, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(4, 2, 2));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(2, 3, 1));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 33 of key 1, another six-entry panel. Value 1 joins (1, 1) with (4, 4),
                // value 2 joins (3, 1) with (3, 4), and value 3 joins (5, 1) with (1, 2). It has
                // no entry with second value 0 or 3.
                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(3, 4, 2));
                panelPrincipiante.Add(new casilla(4, 4, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(4, 2, 4));
                panelPrincipiante.Add(new casilla(0, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 35, the last of key 1, so devolverPanel(1, 36) would throw
                // ArgumentOutOfRangeException. Four entries share second value 1 and carry values
                // 1 to 4. Their partners are (4, 2), (1, 2), (1, 4) and (0, 4).
                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(4, 2, 1));
                panelPrincipiante.Add(new casilla(0, 4, 4));
                panelPrincipiante.Add(new casilla(1, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);

                // Stores key 1 with its 36 panels. Dictionary lookups do not depend on the order
                // in which keys were added, but that order decides which tiers survive a failure:
                // if a later tier throws, keys 0 and 1 stay in place and the rest are missing.
                panelesConexiones.Add(_DIFPENSADOR, listaDificultadPrincipiante);
                listaDificultadPrincipiante = null;

                // A fresh tier list for key 2. The list holding key 1's panels now belongs to the
                // dictionary and must not be reused.
                listaDificultadPrincipiante = new List<List<casilla>>();
                listaDificultadPrincipiante.Clear();
                panelPrincipiante = null;
                // Same reset as before the earlier tiers: the last panel of key 1 is stored, so
                // key 2's first panel needs its own list.
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 0 of key 2. Its entry (7, 5) reaches the top of both ranges in this tier,
                // first value 7 and second value 5. Value 1 joins (7, 0) with (6, 2), value 2
                // joins (6, 1) with (7, 5), value 3 joins (3, 3) with (5, 5), and value 4 joins
                // (1, 4) with (7, 4).
                panelPrincipiante.Add(new casilla(7, 0, 1));
                panelPrincipiante.Add(new casilla(6, 1, 2));
                panelPrincipiante.Add(new casilla(6, 2, 1));
                panelPrincipiante.Add(new casilla(3, 3, 3));
                panelPrincipiante.Add(new casilla(1, 4, 4));
                panelPrincipiante.Add(new casilla(7, 4, 4));
                panelPrincipiante.Add(new casilla(5, 5, 3));
                panelPrincipiante.Add(new casilla(7, 5, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 1 of key 2. Value 1 joins (2, 0) and (2, 2), which share a first value and
                // lie two steps apart in second value. The other pairs are (3, 2) with (4, 4) for
                // value 2, (5, 2) with (0, 5) for value 3, and (1, 3) with (4, 5) for value 4.
                panelPrincipiante.Add(new casilla(2, 0, 1));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(3, 2, 2));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(4, 4, 2));
                panelPrincipiante.Add(new casilla(0, 5, 3));
                panelPrincipiante.Add(new casilla(4, 5, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 2 of key 2, with ten entries. Value 1 joins (4, 0) with (4, 3), value 2
                // joins (1, 1) with (6, 4), value 3 joins (6, 1) with (5, 4), value 4 joins (7, 1)
                // with (2, 2), and value 5 joins (1, 4) with (3, 4).
                panelPrincipiante.Add(new casilla(4, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(7, 1, 4));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(4, 3, 1));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(3, 4, 5));
                panelPrincipiante.Add(new casilla(5, 4, 3));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 3 of key 2 uses the same ten first-and-second value pairs as panel 2 but
                // assigns the third values differently. Here value 1 joins (4, 0) with (5, 4),
                // value 2 joins (1, 1) with (4, 3), value 3 joins (6, 1) with (2, 2), value 4
                // joins (7, 1) with (1, 4), and value 5 joins (3, 4) with (6, 4). The two panels
                // are separate List objects, so changing one leaves the other as it is.
                panelPrincipiante.Add(new casilla(4, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(7, 1, 4));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(4, 3, 2));
                panelPrincipiante.Add(new casilla(1, 4, 4));
                panelPrincipiante.Add(new casilla(3, 4, 5));
                panelPrincipiante.Add(new casilla(5, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(7, 0, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(0, 4, 5));
                panelPrincipiante.Add(new casilla(2, 4, 1));
                panelPrincipiante.Add(new casilla(4, 4, 3));
                panelPrincipiante.Add(new casilla(6, 4, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(5, 1, 2));
                panelPrincipiante.Add(new casilla(7, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 3));
                panelPrincipiante.Add(new casilla(0, 3, 4));
                panelPrincipiante.Add(new casilla(1, 3, 5));
                panelPrincipiante.Add(new casilla(4, 3, 5));
                panelPrincipiante.Add(new casilla(5, 4, 4));
                panelPrincipiante.Add(new casilla(6, 4, 1));
                panelPrincipiante.Add(new casilla(0, 5, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(2, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(0, 3, 4));
                panelPrincipiante.Add(new casilla(1, 4, 1));
                panelPrincipiante.Add(new casilla(3, 4, 3));
                panelPrincipiante.Add(new casilla(4, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(5, 2, 2));
                panelPrincipiante.Add(new casilla(1, 3, 2));
                panelPrincipiante.Add(new casilla(5, 3, 1));
                panelPrincipiante.Add(new casilla(6, 3, 3));
                panelPrincipiante.Add(new casilla(1, 4, 4));
                panelPrincipiante.Add(new casilla(3, 4, 3));
                panelPrincipiante.Add(new casilla(7, 5, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(7, 2, 4));
                panelPrincipiante.Add(new casilla(2, 3, 5));
                panelPrincipiante.Add(new casilla(3, 3, 4));
                panelPrincipiante.Add(new casilla(4, 3, 3));
                panelPrincipiante.Add(new casilla(3, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                panelPrincipiante.Add(new casilla(3, 5, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 2));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(2, 4, 4));
                panelPrincipiante.Add(new casilla(6, 4, 5));
                panelPrincipiante.Add(new casilla(2, 5, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 1, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(2, 3, 2));
                panelPrincipiante.Add(new casilla(5, 3, 1));
                panelPrincipiante.Add(new casilla(3, 4, 3));
                panelPrincipiante.Add(new casilla(7, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 3));
                panelPrincipiante.Add(new casilla(4, 2, 4));
                panelPrincipiante.Add(new casilla(6, 2, 5));
                panelPrincipiante.Add(new casilla(2, 3, 5));
                panelPrincipiante.Add(new casilla(5, 3, 1));
                panelPrincipiante.Add(new casilla(3, 4, 2));
                panelPrincipiante.Add(new casilla(6, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 12 of key 2, the smallest in this tier with six entries and three values.
                // Value 1 joins (6, 1) with (6, 5), value 2 joins (3, 3) with (7, 3), and value 3
                // joins (0, 5) with (7, 5).
                panelPrincipiante.Add(new casilla(6, 1, 1));
                panelPrincipiante.Add(new casilla(3, 3, 2));
                panelPrincipiante.Add(new casilla(7, 3, 2));
                panelPrincipiante.Add(new casilla(0, 5, 3));
                panelPrincipiante.Add(new casilla(6, 5, 1));
                panelPrincipiante.Add(new casilla(7, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 1, 1));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(0, 2, 4));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(1, 4, 2));
                panelPrincipiante.Add(new casilla(4, 4, 1));
                panelPrincipiante.Add(new casilla(7, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(2, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(0, 2, 3));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(0, 3, 5));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(3, 3, 2));
                panelPrincipiante.Add(new casilla(3, 4, 1));
                panelPrincipiante.Add(new casilla(5, 4, 3));
                panelPrincipiante.Add(new casilla(7, 5, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(4, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 5));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                panelPrincipiante.Add(new casilla(7, 3, 5));
                panelPrincipiante.Add(new casilla(5, 4, 4));
                panelPrincipiante.Add(new casilla(3, 5, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 16 of key 2, with ten entries. Value 1 joins (1, 0) with (5, 3), value 2
                // joins (6, 0) with (6, 3), value 3 joins (5, 1) with (4, 4), value 4 joins (1, 2)
                // with (6, 5), and value 5 joins (2, 3) with (2, 5).
                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(6, 0, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(2, 3, 5));
                panelPrincipiante.Add(new casilla(5, 3, 1));
                panelPrincipiante.Add(new casilla(6, 3, 2));
                panelPrincipiante.Add(new casilla(4, 4, 3));
                panelPrincipiante.Add(new casilla(2, 5, 5));
                panelPrincipiante.Add(new casilla(6, 5, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();
                
                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(3, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 3));
                panelPrincipiante.Add(new casilla(3, 1, 1));
                panelPrincipiante.Add(new casilla(6, 1, 4));
                panelPrincipiante.Add(new casilla(7, 2, 5));
                panelPrincipiante.Add(new casilla(5, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 2));
                panelPrincipiante.Add(new casilla(3, 4, 4));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(5, 0, 1));
                panelPrincipiante.Add(new casilla(0, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 4));
                panelPrincipiante.Add(new casilla(5, 2, 5));
                panelPrincipiante.Add(new casilla(2, 3, 5));
                panelPrincipiante.Add(new casilla(3, 4, 2));
                panelPrincipiante.Add(new casilla(4, 4, 1));
                panelPrincipiante.Add(new casilla(5, 4, 3));
                panelPrincipiante.Add(new casilla(6, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(4, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(6, 1, 4));
                panelPrincipiante.Add(new casilla(1, 2, 5));
                panelPrincipiante.Add(new casilla(4, 3, 4));
                panelPrincipiante.Add(new casilla(2, 4, 1));
                panelPrincipiante.Add(new casilla(5, 4, 2));
                panelPrincipiante.Add(new casilla(0, 5, 5));
                panelPrincipiante.Add(new casilla(7, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(7, 0, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(3, 1, 4));
                panelPrincipiante.Add(new casilla(6, 2, 3));
                panelPrincipiante.Add(new casilla(3, 3, 2));
                panelPrincipiante.Add(new casilla(0, 5, 1));
                panelPrincipiante.Add(new casilla(7, 5, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(0, 2, 4));
                panelPrincipiante.Add(new casilla(5, 2, 5));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(4, 3, 2));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(4, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(7, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 5));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(4, 3, 5));
                panelPrincipiante.Add(new casilla(4, 4, 3));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                panelPrincipiante.Add(new casilla(3, 5, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(6, 1, 2));
                panelPrincipiante.Add(new casilla(3, 2, 3));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(3, 3, 5));
                panelPrincipiante.Add(new casilla(6, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 2));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                panelPrincipiante.Add(new casilla(3, 5, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 24 of key 2. Four entries on second value 1 carry values 2, 3, 4 and 5,
                // and four more on second value 4 carry 2, 4, 3 and 5, so every value but 1 links
                // those two second values. Value 1 joins (6, 0) with (2, 3).
                panelPrincipiante.Add(new casilla(6, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 4));
                panelPrincipiante.Add(new casilla(6, 1, 5));
                panelPrincipiante.Add(new casilla(2, 3, 1));
                panelPrincipiante.Add(new casilla(2, 4, 2));
                panelPrincipiante.Add(new casilla(3, 4, 4));
                panelPrincipiante.Add(new casilla(4, 4, 3));
                panelPrincipiante.Add(new casilla(5, 4, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(6, 1, 1));
                panelPrincipiante.Add(new casilla(7, 3, 4));
                panelPrincipiante.Add(new casilla(1, 4, 4));
                panelPrincipiante.Add(new casilla(5, 4, 2));
                panelPrincipiante.Add(new casilla(3, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(7, 1, 4));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(3, 3, 1));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                panelPrincipiante.Add(new casilla(6, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(4, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(7, 0, 2));
                panelPrincipiante.Add(new casilla(5, 1, 2));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 4));
                panelPrincipiante.Add(new casilla(4, 2, 5));
                panelPrincipiante.Add(new casilla(1, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 4));
                panelPrincipiante.Add(new casilla(4, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 28 of key 2 uses no second value below 2. Value 1 joins (2, 2) with (7,
                // 3), value 2 joins (4, 2) with (0, 5), value 3 joins (5, 2) with (7, 5), and
                // value 4 joins (1, 3) with (5, 4).
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(4, 2, 2));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(7, 3, 1));
                panelPrincipiante.Add(new casilla(5, 4, 4));
                panelPrincipiante.Add(new casilla(0, 5, 2));
                panelPrincipiante.Add(new casilla(7, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(7, 0, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(2, 4, 2));
                panelPrincipiante.Add(new casilla(4, 4, 3));
                panelPrincipiante.Add(new casilla(6, 4, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(7, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(4, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(7, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(6, 2, 1));
                panelPrincipiante.Add(new casilla(2, 3, 5));
                panelPrincipiante.Add(new casilla(3, 3, 2));
                panelPrincipiante.Add(new casilla(1, 4, 3));
                panelPrincipiante.Add(new casilla(6, 4, 4));
                panelPrincipiante.Add(new casilla(4, 5, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(7, 1, 1));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(6, 2, 2));
                panelPrincipiante.Add(new casilla(3, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(1, 4, 2));
                panelPrincipiante.Add(new casilla(7, 4, 3));
                panelPrincipiante.Add(new casilla(0, 5, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(4, 1, 1));
                panelPrincipiante.Add(new casilla(7, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(2, 4, 4));
                panelPrincipiante.Add(new casilla(3, 4, 2));
                panelPrincipiante.Add(new casilla(5, 4, 1));
                panelPrincipiante.Add(new casilla(7, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(3, 0, 2));
                panelPrincipiante.Add(new casilla(5, 0, 3));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 2));
                panelPrincipiante.Add(new casilla(5, 4, 3));
                panelPrincipiante.Add(new casilla(0, 5, 4));
                panelPrincipiante.Add(new casilla(7, 5, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 35, the last of key 2. Value 1 joins (3, 1) with (1, 3), value 2 joins (6,
                // 1) with (2, 3), value 3 joins (5, 2) with (3, 5), value 4 joins (6, 3) with (4,
                // 4), and value 5 joins (1, 4) with (6, 4).
                panelPrincipiante.Add(new casilla(3, 1, 1));
                panelPrincipiante.Add(new casilla(6, 1, 2));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(1, 3, 1));
                panelPrincipiante.Add(new casilla(2, 3, 2));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(4, 4, 4));
                panelPrincipiante.Add(new casilla(6, 4, 5));
                panelPrincipiante.Add(new casilla(3, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);

                // Stores key 2. If any of the Add calls for keys 3 or 4 threw, numeroPaneles(2)
                // would still return 36, while numeroPaneles(3) would throw KeyNotFoundException.
                panelesConexiones.Add(_DIFCEREBRO, listaDificultadPrincipiante);
                listaDificultadPrincipiante = null;

                // A fresh tier list for key 3, so the 36 panels just stored under key 2 stay
                // intact.
                listaDificultadPrincipiante = new List<List<casilla>>();
                listaDificultadPrincipiante.Clear();
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 0 of key 3, with ten entries. Value 1 joins (3, 0) with (4, 4), value 2
                // joins (3, 1) with (7, 5), value 3 joins (5, 1) with (6, 4), value 4 joins (6, 1)
                // with (5, 6), and value 5 joins (8, 3) with (2, 4). Both 8 and 6 are the upper
                // ends of this tier's ranges.
                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(6, 1, 4));
                panelPrincipiante.Add(new casilla(8, 3, 5));
                panelPrincipiante.Add(new casilla(2, 4, 5));
                panelPrincipiante.Add(new casilla(4, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                panelPrincipiante.Add(new casilla(7, 5, 2));
                panelPrincipiante.Add(new casilla(5, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(0, 2, 3));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(6, 2, 5));
                panelPrincipiante.Add(new casilla(4, 3, 1));
                panelPrincipiante.Add(new casilla(1, 5, 5));
                panelPrincipiante.Add(new casilla(2, 5, 3));
                panelPrincipiante.Add(new casilla(7, 5, 2));
                panelPrincipiante.Add(new casilla(8, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(7, 1, 3));
                panelPrincipiante.Add(new casilla(6, 2, 1));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(2, 4, 3));
                panelPrincipiante.Add(new casilla(3, 4, 5));
                panelPrincipiante.Add(new casilla(7, 4, 2));
                panelPrincipiante.Add(new casilla(1, 5, 4));
                panelPrincipiante.Add(new casilla(8, 6, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 3 of key 3, with twelve entries and a sixth value. Value 1 joins (8, 0)
                // with (2, 3), value 2 joins (1, 1) with (3, 5), value 3 joins (4, 1) with (7, 4),
                // value 4 joins (5, 1) with (5, 4), value 5 joins (2, 2) with (4, 5), and value 6
                // joins (2, 4) with (7, 5).
                panelPrincipiante.Add(new casilla(8, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(2, 2, 5));
                panelPrincipiante.Add(new casilla(2, 3, 1));
                panelPrincipiante.Add(new casilla(2, 4, 6));
                panelPrincipiante.Add(new casilla(5, 4, 4));
                panelPrincipiante.Add(new casilla(7, 4, 3));
                panelPrincipiante.Add(new casilla(3, 5, 2));
                panelPrincipiante.Add(new casilla(4, 5, 5));
                panelPrincipiante.Add(new casilla(7, 5, 6));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(3, 2, 5));
                panelPrincipiante.Add(new casilla(6, 2, 1));
                panelPrincipiante.Add(new casilla(6, 3, 6));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                panelPrincipiante.Add(new casilla(3, 5, 5));
                panelPrincipiante.Add(new casilla(4, 5, 4));
                panelPrincipiante.Add(new casilla(7, 5, 3));
                panelPrincipiante.Add(new casilla(0, 6, 6));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 1));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(6, 2, 5));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                panelPrincipiante.Add(new casilla(0, 6, 4));
                panelPrincipiante.Add(new casilla(4, 6, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 6 of key 3 uses all four extreme points of the tier's ranges. (0, 0), (8,
                // 0), (0, 6) and (8, 6) carry values 1, 2, 5 and 4. Their partners are (5, 4), (6,
                // 5), (7, 4) and (3, 3).
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(8, 0, 2));
                panelPrincipiante.Add(new casilla(8, 2, 3));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                panelPrincipiante.Add(new casilla(3, 3, 4));
                panelPrincipiante.Add(new casilla(5, 4, 1));
                panelPrincipiante.Add(new casilla(7, 4, 5));
                panelPrincipiante.Add(new casilla(6, 5, 2));
                panelPrincipiante.Add(new casilla(0, 6, 5));
                panelPrincipiante.Add(new casilla(8, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();
                
                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 1, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(6, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(6, 2, 1));
                panelPrincipiante.Add(new casilla(6, 3, 5));
                panelPrincipiante.Add(new casilla(2, 4, 5));
                panelPrincipiante.Add(new casilla(6, 5, 3));
                panelPrincipiante.Add(new casilla(8, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(6, 1, 2));
                panelPrincipiante.Add(new casilla(7, 1, 3));
                panelPrincipiante.Add(new casilla(3, 2, 4));
                panelPrincipiante.Add(new casilla(6, 2, 4));
                panelPrincipiante.Add(new casilla(3, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 3));
                panelPrincipiante.Add(new casilla(6, 4, 1));
                panelPrincipiante.Add(new casilla(1, 5, 2));
                panelPrincipiante.Add(new casilla(3, 6, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(8, 0, 2));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(2, 2, 5));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(5, 4, 1));
                panelPrincipiante.Add(new casilla(1, 5, 6));
                panelPrincipiante.Add(new casilla(2, 5, 5));
                panelPrincipiante.Add(new casilla(3, 5, 3));
                panelPrincipiante.Add(new casilla(7, 5, 6));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(2, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(7, 1, 1));
                panelPrincipiante.Add(new casilla(7, 2, 3));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(6, 4, 5));
                panelPrincipiante.Add(new casilla(1, 5, 4));
                panelPrincipiante.Add(new casilla(3, 6, 5));
                panelPrincipiante.Add(new casilla(4, 6, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(8, 0, 1));
                panelPrincipiante.Add(new casilla(5, 1, 2));
                panelPrincipiante.Add(new casilla(7, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(7, 2, 4));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(5, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(2, 5, 2));
                panelPrincipiante.Add(new casilla(0, 6, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(7, 1, 4));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(1, 5, 5));
                panelPrincipiante.Add(new casilla(5, 5, 1));
                panelPrincipiante.Add(new casilla(6, 5, 5));
                panelPrincipiante.Add(new casilla(7, 5, 2));
                panelPrincipiante.Add(new casilla(3, 6, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(7, 1, 1));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(4, 3, 2));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(8, 3, 5));
                panelPrincipiante.Add(new casilla(3, 4, 5));
                panelPrincipiante.Add(new casilla(8, 4, 3));
                panelPrincipiante.Add(new casilla(0, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(4, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(0, 1, 3));
                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 4));
                panelPrincipiante.Add(new casilla(7, 1, 5));
                panelPrincipiante.Add(new casilla(6, 2, 4));
                panelPrincipiante.Add(new casilla(2, 3, 2));
                panelPrincipiante.Add(new casilla(2, 4, 5));
                panelPrincipiante.Add(new casilla(7, 4, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 15 of key 3, with twelve entries, five of them on second value 5. Value 6
                // joins (3, 5) with (6, 5), and value 1 joins (0, 0) with (3, 1). The list order
                // does not sort entries by first value within a second value here: (1, 5) comes
                // before (2, 5), but (6, 5) follows (4, 5).
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 1));
                panelPrincipiante.Add(new casilla(7, 1, 3));
                panelPrincipiante.Add(new casilla(1, 3, 5));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(1, 5, 3));
                panelPrincipiante.Add(new casilla(2, 5, 5));
                panelPrincipiante.Add(new casilla(3, 5, 6));
                panelPrincipiante.Add(new casilla(4, 5, 4));
                panelPrincipiante.Add(new casilla(6, 5, 6));
                panelPrincipiante.Add(new casilla(3, 6, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(8, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 3));
                panelPrincipiante.Add(new casilla(6, 1, 4));
                panelPrincipiante.Add(new casilla(7, 2, 5));
                panelPrincipiante.Add(new casilla(3, 3, 5));
                panelPrincipiante.Add(new casilla(5, 3, 1));
                panelPrincipiante.Add(new casilla(0, 4, 4));
                panelPrincipiante.Add(new casilla(3, 4, 3));
                panelPrincipiante.Add(new casilla(5, 4, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(5, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(7, 1, 4));
                panelPrincipiante.Add(new casilla(1, 3, 5));
                panelPrincipiante.Add(new casilla(5, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                panelPrincipiante.Add(new casilla(1, 5, 4));
                panelPrincipiante.Add(new casilla(3, 5, 5));
                panelPrincipiante.Add(new casilla(3, 6, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(2, 2, 5));
                panelPrincipiante.Add(new casilla(6, 3, 1));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                panelPrincipiante.Add(new casilla(1, 5, 4));
                panelPrincipiante.Add(new casilla(2, 5, 5));
                panelPrincipiante.Add(new casilla(3, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Index 19, devolverPanel(3, 19): 10 entries, values 1 to 5 each twice.
                panelPrincipiante.Add(new casilla(4, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(4, 3, 4));
                panelPrincipiante.Add(new casilla(5, 3, 5));
                panelPrincipiante.Add(new casilla(7, 3, 3));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(6, 5, 4));
                panelPrincipiante.Add(new casilla(7, 5, 2));
                panelPrincipiante.Add(new casilla(0, 6, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(5, 1, 1));
                panelPrincipiante.Add(new casilla(7, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 2));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(7, 2, 4));
                panelPrincipiante.Add(new casilla(5, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(1, 5, 1));
                panelPrincipiante.Add(new casilla(5, 5, 4));
                panelPrincipiante.Add(new casilla(3, 6, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(5, 2, 3));
                panelPrincipiante.Add(new casilla(6, 2, 4));
                panelPrincipiante.Add(new casilla(3, 3, 5));
                panelPrincipiante.Add(new casilla(3, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 5));
                panelPrincipiante.Add(new casilla(1, 5, 4));
                panelPrincipiante.Add(new casilla(6, 5, 3));
                panelPrincipiante.Add(new casilla(7, 5, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(5, 1, 4));
                panelPrincipiante.Add(new casilla(2, 2, 5));
                panelPrincipiante.Add(new casilla(6, 3, 1));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                panelPrincipiante.Add(new casilla(1, 5, 4));
                panelPrincipiante.Add(new casilla(2, 5, 5));
                panelPrincipiante.Add(new casilla(3, 5, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(7, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(7, 1, 3));
                panelPrincipiante.Add(new casilla(4, 2, 3));
                panelPrincipiante.Add(new casilla(7, 2, 2));
                panelPrincipiante.Add(new casilla(0, 3, 4));
                panelPrincipiante.Add(new casilla(5, 4, 5));
                panelPrincipiante.Add(new casilla(6, 4, 4));
                panelPrincipiante.Add(new casilla(8, 4, 5));
                panelPrincipiante.Add(new casilla(1, 5, 1));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 24 of key 3, the smallest in this tier with eight entries. Value 1 joins
                // (0, 0) with (5, 3), value 2 joins (5, 1) with (1, 4), value 3 joins (1, 2) with
                // (5, 6), and value 4 joins (2, 2) with (3, 6).
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(5, 1, 2));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(5, 3, 1));
                panelPrincipiante.Add(new casilla(1, 4, 2));
                panelPrincipiante.Add(new casilla(3, 6, 4));
                panelPrincipiante.Add(new casilla(5, 6, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(7, 1, 1));
                panelPrincipiante.Add(new casilla(2, 2, 2));
                panelPrincipiante.Add(new casilla(3, 3, 1));
                panelPrincipiante.Add(new casilla(4, 3, 3));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(1, 4, 5));
                panelPrincipiante.Add(new casilla(3, 5, 4));
                panelPrincipiante.Add(new casilla(4, 5, 5));
                panelPrincipiante.Add(new casilla(7, 5, 2));
                panelPrincipiante.Add(new casilla(0, 6, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 26 of key 3, with twelve entries. Value 1 joins (8, 0) with (3, 2), value
                // 2 joins (1, 1) with (3, 4), value 3 joins (2, 2) with (3, 3), value 4 joins (5,
                // 2) with (6, 4), value 5 joins (7, 2) with (5, 3), and value 6 joins (1, 4) with
                // (4, 4).
                panelPrincipiante.Add(new casilla(8, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 1));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(7, 2, 5));
                panelPrincipiante.Add(new casilla(3, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 6));
                panelPrincipiante.Add(new casilla(3, 4, 2));
                panelPrincipiante.Add(new casilla(4, 4, 6));
                panelPrincipiante.Add(new casilla(6, 4, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(4, 1, 3));
                panelPrincipiante.Add(new casilla(6, 1, 1));
                panelPrincipiante.Add(new casilla(1, 3, 4));
                panelPrincipiante.Add(new casilla(5, 3, 2));
                panelPrincipiante.Add(new casilla(8, 3, 5));
                panelPrincipiante.Add(new casilla(5, 4, 5));
                panelPrincipiante.Add(new casilla(8, 4, 6));
                panelPrincipiante.Add(new casilla(1, 5, 3));
                panelPrincipiante.Add(new casilla(3, 5, 6));
                panelPrincipiante.Add(new casilla(0, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(6, 2, 1));
                panelPrincipiante.Add(new casilla(8, 2, 4));
                panelPrincipiante.Add(new casilla(3, 3, 5));
                panelPrincipiante.Add(new casilla(1, 4, 4));
                panelPrincipiante.Add(new casilla(6, 5, 2));
                panelPrincipiante.Add(new casilla(0, 6, 5));
                panelPrincipiante.Add(new casilla(8, 6, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(6, 1, 4));
                panelPrincipiante.Add(new casilla(6, 2, 5));
                panelPrincipiante.Add(new casilla(3, 3, 6));
                panelPrincipiante.Add(new casilla(5, 3, 1));
                panelPrincipiante.Add(new casilla(1, 4, 2));
                panelPrincipiante.Add(new casilla(1, 5, 3));
                panelPrincipiante.Add(new casilla(5, 5, 5));
                panelPrincipiante.Add(new casilla(7, 5, 4));
                panelPrincipiante.Add(new casilla(4, 6, 6));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(2, 0, 1));
                panelPrincipiante.Add(new casilla(5, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 3));
                panelPrincipiante.Add(new casilla(1, 2, 1));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(4, 2, 5));
                panelPrincipiante.Add(new casilla(6, 2, 3));
                panelPrincipiante.Add(new casilla(6, 3, 6));
                panelPrincipiante.Add(new casilla(1, 4, 6));
                panelPrincipiante.Add(new casilla(1, 5, 2));
                panelPrincipiante.Add(new casilla(7, 5, 5));
                panelPrincipiante.Add(new casilla(5, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(7, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(2, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 4));
                panelPrincipiante.Add(new casilla(7, 1, 5));
                panelPrincipiante.Add(new casilla(7, 2, 4));
                panelPrincipiante.Add(new casilla(1, 3, 6));
                panelPrincipiante.Add(new casilla(6, 3, 2));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                panelPrincipiante.Add(new casilla(1, 5, 5));
                panelPrincipiante.Add(new casilla(3, 5, 1));
                panelPrincipiante.Add(new casilla(0, 6, 6));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 32 of key 3. Value 1 joins (1, 1) and (7, 1), which lie on the same second
                // value. The other pairs are (3, 2) with (6, 5) for value 2, (4, 2) with (8, 6)
                // for value 3, (6, 2) with (0, 3) for value 4, and (6, 3) with (2, 4) for value 5.
                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(7, 1, 1));
                panelPrincipiante.Add(new casilla(3, 2, 2));
                panelPrincipiante.Add(new casilla(4, 2, 3));
                panelPrincipiante.Add(new casilla(6, 2, 4));
                panelPrincipiante.Add(new casilla(0, 3, 4));
                panelPrincipiante.Add(new casilla(6, 3, 5));
                panelPrincipiante.Add(new casilla(2, 4, 5));
                panelPrincipiante.Add(new casilla(6, 5, 2));
                panelPrincipiante.Add(new casilla(8, 6, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(3, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(7, 1, 4));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(4, 3, 1));
                panelPrincipiante.Add(new casilla(6, 4, 5));
                panelPrincipiante.Add(new casilla(0, 5, 5));
                panelPrincipiante.Add(new casilla(0, 6, 3));
                panelPrincipiante.Add(new casilla(8, 6, 2));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(7, 1, 4));
                panelPrincipiante.Add(new casilla(0, 3, 3));
                panelPrincipiante.Add(new casilla(2, 3, 4));
                panelPrincipiante.Add(new casilla(8, 3, 5));
                panelPrincipiante.Add(new casilla(4, 4, 6));
                panelPrincipiante.Add(new casilla(1, 5, 1));
                panelPrincipiante.Add(new casilla(6, 5, 2));
                panelPrincipiante.Add(new casilla(7, 5, 6));
                panelPrincipiante.Add(new casilla(4, 6, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 35, the last of key 3. Value 1 joins (5, 0) with (3, 4), value 2 joins (5,
                // 1) with (5, 5), value 3 joins (0, 2) with (2, 5), value 4 joins (1, 2) with (5,
                // 3), and value 5 joins (2, 2) with (0, 6).
                panelPrincipiante.Add(new casilla(5, 0, 1));
                panelPrincipiante.Add(new casilla(5, 1, 2));
                panelPrincipiante.Add(new casilla(0, 2, 3));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(2, 2, 5));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(3, 4, 1));
                panelPrincipiante.Add(new casilla(2, 5, 3));
                panelPrincipiante.Add(new casilla(5, 5, 2));
                panelPrincipiante.Add(new casilla(0, 6, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);

                // Stores key 3 with 36 panels, one of them the panel marked as index 19 above.
                // Only key 4 remains to be built after this line.
                panelesConexiones.Add(_DIFMAESTRO, listaDificultadPrincipiante);
                listaDificultadPrincipiante = null;

                // A fresh tier list for key 4, which ends up with 18 panels instead of 36.
                listaDificultadPrincipiante = new List<List<casilla>>();
                listaDificultadPrincipiante.Clear();
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 0 of key 4, with ten entries. Value 1 joins (1, 0) with (8, 5), value 2
                // joins (9, 1) with (2, 2), value 3 joins (4, 2) with (2, 4), value 4 joins (3, 3)
                // with (0, 5), and value 5 joins (4, 4) with (1, 6). A first value of 9 never
                // occurs in keys 0 to 3.
                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(9, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 2));
                panelPrincipiante.Add(new casilla(4, 2, 3));
                panelPrincipiante.Add(new casilla(3, 3, 4));
                panelPrincipiante.Add(new casilla(2, 4, 3));
                panelPrincipiante.Add(new casilla(4, 4, 5));
                panelPrincipiante.Add(new casilla(0, 5, 4));
                panelPrincipiante.Add(new casilla(8, 5, 1));
                panelPrincipiante.Add(new casilla(1, 6, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 1 of key 4, with twelve entries; (3, 7), (5, 7) and (9, 7) reach second
                // value 7. Value 1 joins (1, 0) with (8, 2), value 2 joins (4, 1) with (1, 4),
                // value 3 joins (1, 2) with (9, 7), value 4 joins (8, 3) with (3, 7), value 5
                // joins (1, 6) with (6, 6), and value 6 joins (9, 5) with (5, 7).
                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(8, 2, 1));
                panelPrincipiante.Add(new casilla(8, 3, 4));
                panelPrincipiante.Add(new casilla(1, 4, 2));
                panelPrincipiante.Add(new casilla(9, 5, 6));
                panelPrincipiante.Add(new casilla(1, 6, 5));
                panelPrincipiante.Add(new casilla(6, 6, 5));
                panelPrincipiante.Add(new casilla(3, 7, 4));
                panelPrincipiante.Add(new casilla(5, 7, 6));
                panelPrincipiante.Add(new casilla(9, 7, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 2 of key 4, with fourteen entries and seven values. Value 1 joins (0, 0)
                // with (8, 2), value 2 joins (4, 1) with (3, 5), value 3 joins (6, 1) with (2, 2),
                // value 4 joins (9, 1) with (1, 2), value 5 joins (7, 3) with (6, 7), value 6
                // joins (8, 5) with (0, 7), and value 7 joins (1, 5) with (4, 7).
                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(6, 1, 3));
                panelPrincipiante.Add(new casilla(9, 1, 4));
                panelPrincipiante.Add(new casilla(1, 2, 4));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(8, 2, 1));
                panelPrincipiante.Add(new casilla(7, 3, 5));
                panelPrincipiante.Add(new casilla(1, 5, 7));
                panelPrincipiante.Add(new casilla(3, 5, 2));
                panelPrincipiante.Add(new casilla(8, 5, 6));
                panelPrincipiante.Add(new casilla(0, 7, 6));
                panelPrincipiante.Add(new casilla(4, 7, 7));
                panelPrincipiante.Add(new casilla(6, 7, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(7, 0, 2));
                panelPrincipiante.Add(new casilla(9, 1, 3));
                panelPrincipiante.Add(new casilla(8, 2, 4));
                panelPrincipiante.Add(new casilla(4, 3, 5));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(4, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 3));
                panelPrincipiante.Add(new casilla(8, 4, 6));
                panelPrincipiante.Add(new casilla(2, 5, 6));
                panelPrincipiante.Add(new casilla(3, 6, 2));
                panelPrincipiante.Add(new casilla(9, 6, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 4 of key 4 reaches first value 10, the largest in the file, at (10, 0) and
                // (10, 7). Those carry values 1 and 5, whose partners are (2, 4) and (8, 2).
                panelPrincipiante.Add(new casilla(10, 0, 1));
                panelPrincipiante.Add(new casilla(5, 1, 2));
                panelPrincipiante.Add(new casilla(7, 1, 3));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(8, 2, 5));
                panelPrincipiante.Add(new casilla(7, 3, 6));
                panelPrincipiante.Add(new casilla(8, 3, 4));
                panelPrincipiante.Add(new casilla(1, 4, 2));
                panelPrincipiante.Add(new casilla(2, 4, 1));
                panelPrincipiante.Add(new casilla(1, 6, 6));
                panelPrincipiante.Add(new casilla(7, 6, 3));
                panelPrincipiante.Add(new casilla(10, 7, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(6, 0, 1));
                panelPrincipiante.Add(new casilla(9, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 3));
                panelPrincipiante.Add(new casilla(3, 2, 4));
                panelPrincipiante.Add(new casilla(6, 2, 5));
                panelPrincipiante.Add(new casilla(7, 3, 3));
                panelPrincipiante.Add(new casilla(10, 3, 6));
                panelPrincipiante.Add(new casilla(3, 4, 6));
                panelPrincipiante.Add(new casilla(4, 4, 2));
                panelPrincipiante.Add(new casilla(7, 4, 1));
                panelPrincipiante.Add(new casilla(8, 4, 5));
                panelPrincipiante.Add(new casilla(9, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(5, 1, 3));
                panelPrincipiante.Add(new casilla(8, 2, 4));
                panelPrincipiante.Add(new casilla(7, 3, 5));
                panelPrincipiante.Add(new casilla(5, 4, 6));
                panelPrincipiante.Add(new casilla(5, 5, 2));
                panelPrincipiante.Add(new casilla(6, 5, 1));
                panelPrincipiante.Add(new casilla(8, 5, 6));
                panelPrincipiante.Add(new casilla(1, 6, 4));
                panelPrincipiante.Add(new casilla(9, 6, 3));
                panelPrincipiante.Add(new casilla(9, 7, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(5, 2, 2));
                panelPrincipiante.Add(new casilla(6, 2, 3));
                panelPrincipiante.Add(new casilla(8, 2, 4));
                panelPrincipiante.Add(new casilla(1, 4, 4));
                panelPrincipiante.Add(new casilla(5, 4, 5));
                panelPrincipiante.Add(new casilla(6, 4, 1));
                panelPrincipiante.Add(new casilla(9, 6, 2));
                panelPrincipiante.Add(new casilla(10, 6, 5));
                panelPrincipiante.Add(new casilla(10, 7, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(3, 0, 1));
                panelPrincipiante.Add(new casilla(1, 1, 3));
                panelPrincipiante.Add(new casilla(4, 1, 2));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(8, 2, 5));
                panelPrincipiante.Add(new casilla(9, 3, 2));
                panelPrincipiante.Add(new casilla(7, 4, 1));
                panelPrincipiante.Add(new casilla(2, 5, 6));
                panelPrincipiante.Add(new casilla(4, 6, 5));
                panelPrincipiante.Add(new casilla(6, 6, 6));
                panelPrincipiante.Add(new casilla(7, 6, 3));
                panelPrincipiante.Add(new casilla(9, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 9 of key 4, with fourteen entries. Value 1 joins (6, 0) with (8, 5), value
                // 2 joins (10, 0) with (1, 1), value 3 joins (3, 1) with (7, 5), value 4 joins (9,
                // 1) with (5, 6), value 5 joins (6, 2) with (2, 5), value 6 joins (0, 3) with (4,
                // 5), and value 7 joins (2, 3) with (1, 6).
                panelPrincipiante.Add(new casilla(6, 0, 1));
                panelPrincipiante.Add(new casilla(10, 0, 2));
                panelPrincipiante.Add(new casilla(1, 1, 2));
                panelPrincipiante.Add(new casilla(3, 1, 3));
                panelPrincipiante.Add(new casilla(9, 1, 4));
                panelPrincipiante.Add(new casilla(6, 2, 5));
                panelPrincipiante.Add(new casilla(0, 3, 6));
                panelPrincipiante.Add(new casilla(2, 3, 7));
                panelPrincipiante.Add(new casilla(2, 5, 5));
                panelPrincipiante.Add(new casilla(4, 5, 6));
                panelPrincipiante.Add(new casilla(7, 5, 3));
                panelPrincipiante.Add(new casilla(8, 5, 1));
                panelPrincipiante.Add(new casilla(1, 6, 7));
                panelPrincipiante.Add(new casilla(5, 6, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(6, 0, 2));
                panelPrincipiante.Add(new casilla(10, 0, 3));
                panelPrincipiante.Add(new casilla(4, 1, 4));
                panelPrincipiante.Add(new casilla(9, 2, 5));
                panelPrincipiante.Add(new casilla(8, 4, 6));
                panelPrincipiante.Add(new casilla(3, 5, 3));
                panelPrincipiante.Add(new casilla(1, 6, 1));
                panelPrincipiante.Add(new casilla(5, 6, 4));
                panelPrincipiante.Add(new casilla(7, 6, 5));
                panelPrincipiante.Add(new casilla(9, 6, 2));
                panelPrincipiante.Add(new casilla(9, 7, 6));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(0, 0, 1));
                panelPrincipiante.Add(new casilla(7, 0, 2));
                panelPrincipiante.Add(new casilla(3, 2, 3));
                panelPrincipiante.Add(new casilla(4, 2, 4));
                panelPrincipiante.Add(new casilla(7, 2, 2));
                panelPrincipiante.Add(new casilla(1, 3, 5));
                panelPrincipiante.Add(new casilla(6, 3, 6));
                panelPrincipiante.Add(new casilla(7, 3, 3));
                panelPrincipiante.Add(new casilla(9, 3, 5));
                panelPrincipiante.Add(new casilla(5, 5, 1));
                panelPrincipiante.Add(new casilla(1, 6, 4));
                panelPrincipiante.Add(new casilla(9, 6, 6));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(8, 1, 2));
                panelPrincipiante.Add(new casilla(1, 2, 3));
                panelPrincipiante.Add(new casilla(5, 3, 1));
                panelPrincipiante.Add(new casilla(1, 4, 4));
                panelPrincipiante.Add(new casilla(6, 4, 5));
                panelPrincipiante.Add(new casilla(8, 4, 4));
                panelPrincipiante.Add(new casilla(1, 5, 6));
                panelPrincipiante.Add(new casilla(8, 5, 6));
                panelPrincipiante.Add(new casilla(6, 6, 2));
                panelPrincipiante.Add(new casilla(0, 7, 5));
                panelPrincipiante.Add(new casilla(5, 7, 3));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 13 of key 4, with fourteen entries. Four of them share second value 2 and
                // carry values 3, 4, 5 and 6. Value 7 joins (7, 4) with (1, 5), value 1 joins (4,
                // 1) with (2, 4), and value 2 joins (9, 1) with (7, 6).
                panelPrincipiante.Add(new casilla(4, 1, 1));
                panelPrincipiante.Add(new casilla(9, 1, 2));
                panelPrincipiante.Add(new casilla(0, 2, 3));
                panelPrincipiante.Add(new casilla(2, 2, 4));
                panelPrincipiante.Add(new casilla(5, 2, 5));
                panelPrincipiante.Add(new casilla(8, 2, 6));
                panelPrincipiante.Add(new casilla(2, 4, 1));
                panelPrincipiante.Add(new casilla(7, 4, 7));
                panelPrincipiante.Add(new casilla(1, 5, 7));
                panelPrincipiante.Add(new casilla(3, 5, 4));
                panelPrincipiante.Add(new casilla(6, 5, 3));
                panelPrincipiante.Add(new casilla(6, 6, 6));
                panelPrincipiante.Add(new casilla(7, 6, 2));
                panelPrincipiante.Add(new casilla(0, 7, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 14 of key 4, with ten entries. Value 1 joins (1, 1) with (9, 6), value 2
                // joins (2, 1) with (6, 4), value 3 joins (9, 1) with (1, 6), value 4 joins (5, 2)
                // with (3, 7), and value 5 joins (8, 3) with (0, 4).
                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(2, 1, 2));
                panelPrincipiante.Add(new casilla(9, 1, 3));
                panelPrincipiante.Add(new casilla(5, 2, 4));
                panelPrincipiante.Add(new casilla(8, 3, 5));
                panelPrincipiante.Add(new casilla(0, 4, 5));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                panelPrincipiante.Add(new casilla(1, 6, 3));
                panelPrincipiante.Add(new casilla(9, 6, 1));
                panelPrincipiante.Add(new casilla(3, 7, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(2, 2, 1));
                panelPrincipiante.Add(new casilla(8, 2, 2));
                panelPrincipiante.Add(new casilla(4, 3, 3));
                panelPrincipiante.Add(new casilla(5, 3, 4));
                panelPrincipiante.Add(new casilla(6, 3, 5));
                panelPrincipiante.Add(new casilla(8, 3, 3));
                panelPrincipiante.Add(new casilla(4, 4, 6));
                panelPrincipiante.Add(new casilla(5, 4, 1));
                panelPrincipiante.Add(new casilla(6, 4, 2));
                panelPrincipiante.Add(new casilla(1, 6, 6));
                panelPrincipiante.Add(new casilla(7, 6, 5));
                panelPrincipiante.Add(new casilla(3, 7, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                panelPrincipiante.Add(new casilla(1, 0, 1));
                panelPrincipiante.Add(new casilla(1, 2, 2));
                panelPrincipiante.Add(new casilla(1, 3, 3));
                panelPrincipiante.Add(new casilla(6, 3, 4));
                panelPrincipiante.Add(new casilla(7, 3, 5));
                panelPrincipiante.Add(new casilla(7, 5, 1));
                panelPrincipiante.Add(new casilla(1, 6, 5));
                panelPrincipiante.Add(new casilla(6, 6, 2));
                panelPrincipiante.Add(new casilla(9, 6, 3));
                panelPrincipiante.Add(new casilla(7, 7, 4));
                listaDificultadPrincipiante.Add(panelPrincipiante);
                panelPrincipiante = null;
                panelPrincipiante = new List<casilla>();

                panelPrincipiante.Clear();

                // Panel 17, the last of key 4, so numeroPaneles(4) returns 18. Value 1 joins (1,
                // 1) with (6, 4), value 2 joins (7, 1) with (3, 7), value 3 joins (8, 2) with (2,
                // 3), value 4 joins (4, 3) with (1, 6), value 5 joins (6, 3) with (7, 7), and
                // value 6 joins (5, 4) with (2, 5).
                panelPrincipiante.Add(new casilla(1, 1, 1));
                panelPrincipiante.Add(new casilla(7, 1, 2));
                panelPrincipiante.Add(new casilla(8, 2, 3));
                panelPrincipiante.Add(new casilla(2, 3, 3));
                panelPrincipiante.Add(new casilla(4, 3, 4));
                panelPrincipiante.Add(new casilla(6, 3, 5));
                panelPrincipiante.Add(new casilla(5, 4, 6));
                panelPrincipiante.Add(new casilla(6, 4, 1));
                panelPrincipiante.Add(new casilla(2, 5, 6));
                panelPrincipiante.Add(new casilla(1, 6, 4));
                panelPrincipiante.Add(new casilla(3, 7, 2));
                panelPrincipiante.Add(new casilla(7, 7, 5));
                listaDificultadPrincipiante.Add(panelPrincipiante);

                // Stores the last tier. Once this line completes, all five keys are present and
                // the catch below can no longer be reached by the building steps.
                panelesConexiones.Add(_DIFGENIO, listaDificultadPrincipiante);
                // Clearing the local reference leaves the dictionary's copy of the reference
                // untouched, so key 4 keeps its 18 panels.
                listaDificultadPrincipiante = null;
            }
            catch (Exception ex) { MessageBox.Show(ex.ToString(), "Error en InicializarPaneles()"); }
        }

        /// <summary>
        /// Returns how many panels a tier holds, which is also the exclusive upper bound for the
        /// position passed to devolverPanel with the same key. For key 4 the valid positions are 0
        /// to 17; for keys 0 to 3 they are 0 to 35.
        /// </summary>
        public int numeroPaneles(int dificultad)
        {
            // Reads Count of the stored tier list: 36 for keys 0 to 3 and 18 for key 4, as fixed
            // by the Add calls in the constructor. A key that was never stored throws
            // KeyNotFoundException from the Dictionary indexer, whether it is out of range, such
            // as 5 or -1, or was lost because the constructor caught an exception. The method does
            // not catch it.
            return panelesConexiones[dificultad].Count;
        }

        /// <summary>
        /// Finds a panel in two steps: the tier list by key, then the panel by zero-based position.
        /// For example, devolverPanel(0, 0) yields the six-entry list built first in the
        /// constructor. Nothing is copied, so the caller receives the same List&lt;casilla&gt; the
        /// dictionary holds. Adding, removing or replacing entries through the returned list
        /// changes what every later call with the same arguments returns, for the life of this
        /// object.
        /// </summary>
        public List<casilla> devolverPanel(int dificultad, int numeroPanel)
        {
            // A bad key throws KeyNotFoundException before the position is looked at. With a valid
            // key, a position outside 0 to Count - 1 throws ArgumentOutOfRangeException from the
            // List indexer.
            return panelesConexiones[dificultad][numeroPanel];
        }
    }
}
