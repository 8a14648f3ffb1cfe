# make test: builds the program, its tests and the stand-ins, then runs the tests under Xvfb.
# make run: builds, starts the logger stand-in on $(PORT) and the SMS service stand-in (storing in
# $(STORE)), then the program (under Xvfb when there is no display).

SHELL = /bin/bash
PORT = /dev/ttyUSB0
STORE = /tmp/smsservice
XVFB = $(if $(DISPLAY),,xvfb-run -a)
LIBS = stubs/kernel32/libkernel32.so stubs/logger/libptyserial.so
ENV = MONO_IOMAP=all LD_LIBRARY_PATH=$(CURDIR)/stubs/kernel32 LD_PRELOAD=$(CURDIR)/stubs/logger/libptyserial.so

test: build
	$(ENV) $(XVFB) dotnet test tests --no-build

run: build
	rm -f $(PORT); mkdir -p $(STORE); mono stubs/logger/bin/Debug/net48/LoggerStandIn.exe $(PORT) & logger=$$!; \
	mono stubs/smsservice/bin/Debug/net48/SmsServiceStandIn.exe $(STORE) & trap "kill $$logger $$!" EXIT; \
	until [ -e $(PORT) ]; do sleep 0.2; done; \
	$(ENV) $(XVFB) mono src/bin/Debug/net48/X4Installer.exe

build: $(LIBS)
	dotnet build tests
	dotnet build stubs/logger
	dotnet build stubs/smsservice

stubs/kernel32/libkernel32.so: stubs/kernel32/kernel32.c
stubs/logger/libptyserial.so: stubs/logger/ptyserial.c
%.so:
	gcc -shared -fPIC -o $@ $^ -ldl

.PHONY: test run build
