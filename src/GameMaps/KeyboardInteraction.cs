/*
 * Tracks which keys are held in a WPF window by keeping a per-key flag updated from the window's
 * KeyDown and KeyUp events, and can forward each key-down to one callback. Polling code reads that
 * state through IsKeyPressed.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Input;

namespace GameMaps
{
    public class KeyboardInteraction : IKeyboardEventInteraction, IKeyboardTimerInteraction
    {
        Window w;
        private Action<Key> KeyPressed;
        private bool[] pressedKeysArray;
        /// <summary>
        /// Seeded with every Key value set to false, so IsKeyPressed never looks up a missing key.
        /// </summary>
        private Dictionary<Key, bool> pressedKeysDictionary = new Dictionary<Key, bool>();

        public KeyboardInteraction(Window _w)
        {
            w = _w;
            w.KeyDown += KeyDown;
            w.KeyUp += KeyUp;
            pressedKeysArray = new bool[Enum.GetValues(typeof(Key)).Length];
            Array a = Enum.GetValues(typeof(Key));
            foreach (Key c in a)
            {
                // Several Key names share one value, so Enum.GetValues repeats values and Add
                // would throw on a repeat without this check.
                if (!pressedKeysDictionary.ContainsKey(c)) pressedKeysDictionary.Add(c, false);
            }
        }


        #region IKeyboardEventInteraction

        public void SetSingleKeyEventHandler(Action<Key> func)
        {
            // Only the first handler is kept; later calls are ignored until
            // DisableSingleKeyEventHandler clears it.
            if (KeyPressed == null)
            {
                KeyPressed += func;
            }
        }

        public void DisableSingleKeyEventHandler()
        {
            KeyPressed = null;
        }

        private void KeyDown(object sender, KeyEventArgs e)
        {
            KeyPressed?.Invoke(e.Key);
            pressedKeysArray[(int)e.Key] = true;
            pressedKeysDictionary[e.Key] = true;
        }

        private void KeyUp(object sender, KeyEventArgs e)
        {
            pressedKeysArray[(int)e.Key] = false;
            pressedKeysDictionary[e.Key] = false;
        }

        #endregion

        #region IKeyboardTimerInteraction

        public bool IsKeyPressed(object key)
        {
            bool isPressed = false;
            if (key is Key)
            {
                // Any argument that is not a Key reports false.
                isPressed = pressedKeysDictionary[(Key)key];
            }
            return isPressed;
        }

        #endregion
    }
}
