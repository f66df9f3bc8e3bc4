#!/bin/sh
# Plain stand-in for the Oracle SQL*Plus runtime plus80w.exe, which cannot be had: it notes in
# plus80w.log, in the folder it was started from, the script (@file, its last argument) it was
# asked to run, and ends. Shell built-ins only: the robot has set PATH to Windows folders.
for argumento in "$@"; do script=$argumento; done
echo "$script" >> plus80w.log
