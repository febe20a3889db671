REM サッシ額縁
REM #jww
REM #cd
REM #1 額縁の始点を指示してください
REM #2 額縁の終点を指示してください
REM #3 額縁の高さの位置を指示してください
REM #e
gakubuchi.exe
