#!/bin/sh
# Plain stand-in for the PDV integrator DJIntegracao.exe, which cannot be had: it notes in
# DJIntegracao.log, in the folder it was started from, that it was started, and ends.
echo "iniciado $*" >> DJIntegracao.log
