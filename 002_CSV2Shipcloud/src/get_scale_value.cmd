@echo off
REM Gibt das Gewicht der Waage in kg aus. COM3 durch den COM-Port der Waage ersetzen.
"%~dp0Get_Value_PCEPB.exe" COM3
