@echo off
rem Traces the route to %1 into ips.txt, which the program reads.
tracert -d %1 >ips.txt
