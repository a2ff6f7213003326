' Draws the two ships' path labels as white 8-point Arial text onto a row of eight picture boxes,
' pbPlayerPath0 to pbPlayerPath7, during their Paint events. A single handler serves every box: it
' finds which box is painting and compares that box's index with the "pathN" strings in ship1Path
' and ship2Path. In a box that holds either ship, it draws each ship's unnumbered label pair at
' that ship's own coordinates, then one numbered label block at a shared position. ship1Path is
' tested first, so when both ships name the same box only ship 1's numbered block appears there.
' Everything drawn comes from form fields read at paint time, so new text only shows after the
' boxes repaint.
Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There is no Handles clause, so this runs only for controls whose Paint event has this method
    ''' attached with AddHandler. It returns nothing and keeps no state. Each call redraws from the
    ''' current field values onto e.Graphics, the surface of the box being painted. Coordinates are
    ''' in that box's client space, with (x, y) as the text's top-left corner. Assigning the fields
    ''' does not redraw anything by itself. A box must be invalidated or repainted before changed
    ''' labels appear, and any old text is gone after that repaint.
    ''' </summary>
    Private Sub PlayerPath_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Compares references to choose the branch, one for each of the eight boxes. If the sender
        ' is some other control, no branch matches and nothing is drawn. The eight branches are
        ' identical except for the literal "path0" to "path7" and the box they test. A change to
        ' what gets drawn must be made in all sixteen inner blocks to keep the boxes consistent.
        If sender Is pbPlayerPath0 Then
            ' ship1Path is checked before ship2Path, and the check is against the exact literal. A
            ' value such as "path8", "" or "path0 " matches no box, so that ship draws nowhere.
            ' For example, ship1Path = "path0" and ship2Path = "path5" gives a full draw in box 0
            ' (pairs plus ship 1's number) and in box 5 (pairs plus ship 2's number). The other
            ' six boxes stay blank.
            If ship1Path = "path0" Then
                ' Both strings of the pair must be non-empty for either to be drawn. If
                ' pathShip1Worm = "A" and pathShip1Sab = "", the whole pair is skipped. In VB a
                ' Nothing string compares equal to "", so an unset field is treated as empty here.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    ' The label pair always uses the same font size and brush colour as every
                    ' other string drawn here.
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Ship 2's pair is drawn in the same box as ship 1's, at ship 2's own coordinates.
                ' Both pairs therefore show in every box occupied by either ship, whichever branch
                ' ran.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 1 plan path is set
                If pathShip1Worm1 <> "" Or pathShip1Sab1 <> "" Then
                    'Ship 1 plan path number
                    e.Graphics.DrawString(pathShip1Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' The numbered block uses the shared pathShipNum/Worm/Sab coordinates, not
                    ' ship-specific ones. It is drawn when at least one of Worm1 and Sab1 is
                    ' non-empty, and then all three strings are drawn. With pathShip1Worm1 = "A"
                    ' and pathShip1Sab1 = "", the number and "A" show and the empty Sab1 leaves no
                    ' text.
                    e.Graphics.DrawString(pathShip1Sab1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
                '//////////////////////////////////////////////////////////////////////////////
            ElseIf ship2Path = "path0" Then
                ' Reached only when ship1Path is not "path0". If both ships name box 0, this
                ' branch is skipped and ship 2's numbered block never appears in that box.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Same all-or-nothing rule as in the ship 1 branch. The pairs drawn here match the
                ' ones ship 1's branch would draw, so the two branches differ only in their
                ' numbered block.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 2 plan path is set
                If pathShip2Worm2 <> "" Or pathShip2Sab2 <> "" Then
                    'Ship 2 plan path number
                    e.Graphics.DrawString(pathShip2Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 2's number and its Worm2/Sab2 strings go to the same shared coordinates
                    ' that ship 1's block uses. This is why only one numbered block may be drawn
                    ' per box, and why the ElseIf structure keeps at most one.
                    e.Graphics.DrawString(pathShip2Sab2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
            End If
            '//////////////////////////////////////////////////////////////////////////////
        ElseIf sender Is pbPlayerPath1 Then
            ' Box 1 repeats box 0's logic with "path1". ship1Path still has priority when both
            ' ships hold "path1".
            If ship1Path = "path1" Then
                ' Pair drawn only when both strings are non-empty, at ship 1's own coordinates.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Ship 2's pair is shown here as well, whenever both of its strings are set.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 1 plan path is set
                If pathShip1Worm1 <> "" Or pathShip1Sab1 <> "" Then
                    'Ship 1 plan path number
                    e.Graphics.DrawString(pathShip1Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' This check uses Or, while box 2's ship 1 check and box 1's ship 2 check use
                    ' OrElse. Both operands are plain string comparisons with no side effects, so
                    ' the result is the same either way.
                    e.Graphics.DrawString(pathShip1Sab1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
                '//////////////////////////////////////////////////////////////////////////////
            ElseIf ship2Path = "path1" Then
                ' Only runs when ship1Path is not "path1". A box holding both ships draws ship 1's
                ' numbered block here, not ship 2's.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Needs both strings set, exactly as in the other branches.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 2 plan path is set
                If pathShip2Worm2 <> "" OrElse pathShip2Sab2 <> "" Then
                    'Ship 2 plan path number
                    e.Graphics.DrawString(pathShip2Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Placed at the shared number position, overlapping where ship 1's block would
                    ' sit, so it can only appear when ship 1 is not also in this box.
                    e.Graphics.DrawString(pathShip2Sab2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
            End If
            '//////////////////////////////////////////////////////////////////////////////
        ElseIf sender Is pbPlayerPath2 Then
            ' Box 2 with "path2", using the same precedence. For example, ship1Path = "path2" and
            ' ship2Path = "path2" shows both label pairs here but only pathShip1Num and ship 1's
            ' Worm1/Sab1.
            If ship1Path = "path2" Then
                ' Skipped unless pathShip1Worm and pathShip1Sab are both non-empty.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Drawn in this box whenever both of ship 2's strings are set, no matter which
                ' ship matched.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 1 plan path is set
                If pathShip1Worm1 <> "" OrElse pathShip1Sab1 <> "" Then
                    'Ship 1 plan path number
                    e.Graphics.DrawString(pathShip1Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' The number string is drawn even when it is empty, because the condition only
                    ' tests Worm1 and Sab1. An empty pathShip1Num with a non-empty Worm1 shows the
                    ' label without a number.
                    e.Graphics.DrawString(pathShip1Sab1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
                '//////////////////////////////////////////////////////////////////////////////
            ElseIf ship2Path = "path2" Then
                ' Entered only when ship 2 alone claims box 2, since ship1Path was tested first.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Ship 2's unnumbered pair, still requiring both strings.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 2 plan path is set
                If pathShip2Worm2 <> "" Or pathShip2Sab2 <> "" Then
                    'Ship 2 plan path number
                    e.Graphics.DrawString(pathShip2Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 2's numbered block at the shared coordinates. If Worm2 and Sab2 are
                    ' both empty, nothing from this block is drawn, including pathShip2Num.
                    e.Graphics.DrawString(pathShip2Sab2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
            End If
            '//////////////////////////////////////////////////////////////////////////////
        ElseIf sender Is pbPlayerPath3 Then
            ' Box 3 with "path3". Apart from the literal and the box tested, it matches every
            ' other box's branch.
            If ship1Path = "path3" Then
                ' Both strings must be non-empty, and each goes to its own ship-1 coordinate.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Ship 2's pair is drawn in ship 1's box too, at ship 2's coordinates.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 1 plan path is set
                If pathShip1Worm1 <> "" Or pathShip1Sab1 <> "" Then
                    'Ship 1 plan path number
                    e.Graphics.DrawString(pathShip1Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Shared Num/Worm/Sab positions. Moving ship 1's numbered text in one box
                    ' means editing these shared fields, which moves it in every box and for ship
                    ' 2 as well.
                    e.Graphics.DrawString(pathShip1Sab1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
                '//////////////////////////////////////////////////////////////////////////////
            ElseIf ship2Path = "path3" Then
                ' Ship 2 branch for box 3, reached only when ship1Path is not "path3".
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' All-or-nothing pair check, as in the ship 1 branch.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 2 plan path is set
                If pathShip2Worm2 <> "" Or pathShip2Sab2 <> "" Then
                    'Ship 2 plan path number
                    e.Graphics.DrawString(pathShip2Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 2's numbered text uses the same three shared positions as ship 1's.
                    e.Graphics.DrawString(pathShip2Sab2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
            End If
            '//////////////////////////////////////////////////////////////////////////////
        ElseIf sender Is pbPlayerPath4 Then
            ' Box 4 with "path4". A ship whose path string matches no box from "path0" to "path7"
            ' is drawn in none of them.
            If ship1Path = "path4" Then
                ' Ship 1's pair, drawn only when both halves are set.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Ship 2's pair, drawn alongside whenever both of its halves are set.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 1 plan path is set
                If pathShip1Worm1 <> "" Or pathShip1Sab1 <> "" Then
                    'Ship 1 plan path number
                    e.Graphics.DrawString(pathShip1Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Drawn when either of Worm1 or Sab1 is non-empty. Setting just one of them is
                    ' enough to bring in the number too.
                    e.Graphics.DrawString(pathShip1Sab1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
                '//////////////////////////////////////////////////////////////////////////////
            ElseIf ship2Path = "path4" Then
                ' Box 4's ship 2 branch. It is skipped if ship 1 also names "path4".
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Both of ship 2's pair strings are required.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 2 plan path is set
                If pathShip2Worm2 <> "" Or pathShip2Sab2 <> "" Then
                    'Ship 2 plan path number
                    e.Graphics.DrawString(pathShip2Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 2's numbered block, which shares its layout with ship 1's.
                    e.Graphics.DrawString(pathShip2Sab2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
            End If
            '//////////////////////////////////////////////////////////////////////////////
        ElseIf sender Is pbPlayerPath5 Then
            ' Box 5 with "path5", keeping the same priority for ship 1.
            If ship1Path = "path5" Then
                ' Pair skipped when either string is empty.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Ship 2's pair, also shown in the box ship 1 occupies.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 1 plan path is set
                If pathShip1Worm1 <> "" Or pathShip1Sab1 <> "" Then
                    'Ship 1 plan path number
                    e.Graphics.DrawString(pathShip1Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 1's numbered block at the shared coordinates. Worm1 and Sab1 are
                    ' separate from the unnumbered Worm and Sab fields, so the two sets can
                    ' differ.
                    e.Graphics.DrawString(pathShip1Sab1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
                '//////////////////////////////////////////////////////////////////////////////
            ElseIf ship2Path = "path5" Then
                ' Reached for box 5 only when ship 2 holds it and ship 1 does not.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Same both-strings rule for the pair.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 2 plan path is set
                If pathShip2Worm2 <> "" Or pathShip2Sab2 <> "" Then
                    'Ship 2 plan path number
                    e.Graphics.DrawString(pathShip2Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 2's number and Worm2/Sab2, placed at the shared block position.
                    e.Graphics.DrawString(pathShip2Sab2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
            End If
            '//////////////////////////////////////////////////////////////////////////////
        ElseIf sender Is pbPlayerPath6 Then
            ' Box 6 with "path6". The test is the same exact-match comparison as in every other
            ' box.
            If ship1Path = "path6" Then
                ' Both pair strings must be set before anything is drawn.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Ship 2's pair is drawn in this box whenever it is complete.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 1 plan path is set
                If pathShip1Worm1 <> "" Or pathShip1Sab1 <> "" Then
                    'Ship 1 plan path number
                    e.Graphics.DrawString(pathShip1Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 1's numbered block, drawn when either of its two strings is non-empty.
                    e.Graphics.DrawString(pathShip1Sab1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
                '//////////////////////////////////////////////////////////////////////////////
            ElseIf ship2Path = "path6" Then
                ' Box 6's ship 2 branch. A box holding both ships never gets here.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Ship 2's pair, drawn only when complete.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 2 plan path is set
                If pathShip2Worm2 <> "" Or pathShip2Sab2 <> "" Then
                    'Ship 2 plan path number
                    e.Graphics.DrawString(pathShip2Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 2's numbered block at the shared positions.
                    e.Graphics.DrawString(pathShip2Sab2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
            End If
            '//////////////////////////////////////////////////////////////////////////////
        ElseIf sender Is pbPlayerPath7 Then
            ' Box 7 with "path7", the last branch. A sender that matched none of the eight boxes
            ' has fallen through by now with nothing drawn.
            If ship1Path = "path7" Then
                ' Ship 1's pair, drawn only when both strings are non-empty.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Ship 2's pair, drawn in this box too whenever both strings are set.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 1 plan path is set
                If pathShip1Worm1 <> "" Or pathShip1Sab1 <> "" Then
                    'Ship 1 plan path number
                    e.Graphics.DrawString(pathShip1Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 1's number, Worm1 and Sab1 at the shared coordinates.
                    e.Graphics.DrawString(pathShip1Sab1, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
                '//////////////////////////////////////////////////////////////////////////////
            ElseIf ship2Path = "path7" Then
                ' Reached only when ship1Path is not "path7" and ship2Path is.
                If pathShip1Worm <> "" AndAlso pathShip1Sab <> "" Then
                    'Ship 1 plan path
                    e.Graphics.DrawString(pathShip1Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1WormX, pathShip1WormY)
                    e.Graphics.DrawString(pathShip1Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip1SabX, pathShip1SabY)
                End If

                ' Same all-or-nothing pair check as the rest.
                If pathShip2Worm <> "" AndAlso pathShip2Sab <> "" Then
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2WormX, pathShip2WormY)
                    e.Graphics.DrawString(pathShip2Sab, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShip2SabX, pathShip2SabY)
                End If

                'If ship 2 plan path is set
                If pathShip2Worm2 <> "" Or pathShip2Sab2 <> "" Then
                    'Ship 2 plan path number
                    e.Graphics.DrawString(pathShip2Num, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipNumX, pathShipNumY)
                    'Ship 2 plan path
                    e.Graphics.DrawString(pathShip2Worm2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipWormX, pathShipWormY)
                    ' Ship 2's numbered text goes to the same shared coordinates, closing the last
                    ' box's branch.
                    e.Graphics.DrawString(pathShip2Sab2, New Font("Arial", 8, FontStyle.Regular), New SolidBrush(Color.White), pathShipSabX, pathShipSabY)
                End If
            End If
            '//////////////////////////////////////////////////////////////////////////////
        End If
    End Sub

End Class
