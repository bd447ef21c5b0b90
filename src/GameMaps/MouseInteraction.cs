/*
 * Turns WPF mouse input on one element into grid coordinates and passes them to at most one
 * callback per gesture: single left click, double left click, right click, or movement. Each Set
 * method stores a callback only if none is set and then attaches the matching private handler. The
 * Disable methods only clear the callback, so the handler stays attached but does nothing. Every
 * handler ends in _getCursorPosition, which converts the pointer position using the CellMapInfo
 * given to the constructor.
 */
using GameMaps;
using System;
using System.Windows;
using System.Windows.Input;

namespace GameMaps
{
    public class MouseInteraction
    {
        private Action<int, int, int, int> MouseSingleClickDelegate;
        private Action<int, int, int, int> MouseDoubleClickDelegate;
        private Action<int, int, int, int> MouseRightClickDelegate;
        private Action<int, int, int, int> MouseMovedDelegate;

        private IInputElement inputElement;
        private CellMapInfo mapInfo;

        public MouseInteraction(IInputElement _ii, CellMapInfo _mapInfo)
        {
            inputElement = _ii;
            mapInfo = _mapInfo;
        }

        public void SetMouseSingleLeftClickHandler(Action<int, int, int, int> func)
        {
            if (MouseSingleClickDelegate == null && inputElement != null)
            {
                MouseSingleClickDelegate = func;
                // Removing before adding keeps MouseLeftClickDone attached only once, because the
                // single-click and double-click setters both subscribe it.
                inputElement.MouseLeftButtonDown -= MouseLeftClickDone;
                inputElement.MouseLeftButtonDown += MouseLeftClickDone;
            }
        }

        public void SetMouseDoubleLeftClickHandler(Action<int, int, int, int> func)
        {
            if (MouseDoubleClickDelegate == null && inputElement != null)
            {
                MouseDoubleClickDelegate = func;
                inputElement.MouseLeftButtonDown -= MouseLeftClickDone;
                inputElement.MouseLeftButtonDown += MouseLeftClickDone;
            }
        }

        public void SetMouseMovedHandler(Action<int, int, int, int> func)
        {
            if (MouseMovedDelegate == null && inputElement != null)
            {
                MouseMovedDelegate = func;
                inputElement.MouseMove -= MouseMove;
                inputElement.MouseMove += MouseMove;
            }
        }

        public void SetMouseRightClickHandler(Action<int, int, int, int> func)
        {
            if (MouseRightClickDelegate == null && inputElement != null)
            {
                MouseRightClickDelegate = func;
                inputElement.MouseRightButtonDown -= MouseRightClickDone;
                inputElement.MouseRightButtonDown += MouseRightClickDone;
            }
        }

        public void DisableMouseSingleClickHandler()
        {
            MouseSingleClickDelegate = null;
        }

        public void DisableMouseDoubleClickHandler()
        {
            MouseDoubleClickDelegate = null;
        }

        public void DisableMouseRightClickHandler()
        {
            MouseRightClickDelegate = null;
        }

        public void DisableMouseMovedHandler()
        {
            MouseMovedDelegate = null;
        }


        private void MouseLeftClickDone(object sender, MouseButtonEventArgs e)
        {
            // WPF raises MouseLeftButtonDown on every press with a rising ClickCount. A double
            // click therefore first runs the single-click callback with 1, then the double-click
            // callback with 2. Counts of 3 or more call neither.
            if (e.ClickCount == 1 && MouseSingleClickDelegate != null) _getCursorPosition(MouseSingleClickDelegate);
            else if (e.ClickCount == 2 && MouseDoubleClickDelegate != null) _getCursorPosition(MouseDoubleClickDelegate);
        }

        private void MouseRightClickDone(object sender, MouseButtonEventArgs e)
        {
            if (MouseRightClickDelegate != null) _getCursorPosition(MouseRightClickDelegate);
        }

        private void MouseMove(object sender, MouseEventArgs e)
        {
            if (MouseMovedDelegate != null) _getCursorPosition(MouseMovedDelegate);
        }

        private void _getCursorPosition(Action<int, int, int, int> _action)
        {
            if (inputElement != null)
            {
                Point p = Mouse.GetPosition(inputElement);
                // Subtracting Indent gives offsets from the grid origin, and dividing by CellSize
                // gives the cell. For example, Indent 10, CellSize 20 and a pointer at (55, 30)
                // give offsets (45, 20) and cell (2, 1).
                int absX = (int)p.X - mapInfo.Indent;
                int absY = (int)p.Y - mapInfo.Indent;
                int relativeXTmp = absX / mapInfo.CellSize;
                int relativeYTmp = absY / mapInfo.CellSize;

                // Integer division truncates toward zero, so an offset of -5 would still give cell
                // 0. The sign checks catch that case.
                if (absX >= 0 && relativeXTmp < mapInfo.X && absY >= 0 && relativeYTmp < mapInfo.Y)
                {
                    _action?.Invoke(absX, absY, relativeXTmp, relativeYTmp);
                }
                else
                {
                    // Outside the grid, the callback still runs, with -1 as all four arguments.
                    _action?.Invoke(-1, -1, -1, -1);
                }
            }
        }
    }
}
