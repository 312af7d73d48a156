/*
 * Turns a single char into a one-character string.
 */
using System;

namespace EvraRia.Util {
    public class CharacterUtilJN {
        public static String toString(Char x) {
            return x.ToString();
        }
    }
}
